' Builds, inspects and posts SOAP 1.1 and SOAP 1.2 envelopes that carry WS-Addressing headers, all
' held as XmlDocument objects. A udtSoapMessageVersion value picks both the envelope namespace and
' the addressing namespace through NamespaceUri and WsaNamespaceUri, and the builders resolve
' their namespaces through those two properties. CreateSoapEnvelope assembles the header from
' endpoint references via CreateToAddress, CreateReplyToAddress, CreateFaultToAddress and
' CreateFromAddress. CreateSoapFault builds a 1.1 or 1.2 Fault body and wraps it through
' CreateSoapEnvelope. SendHttp posts a finished envelope to the address in its To header and
' parses the reply, retrying on failure. Every member is Shared and there are no fields, so no
' state is kept between calls.
Imports System.Xml
Imports System.Text
Imports System.IO
Imports System.Net

Public Class Soap

#Region "     Enumerations"

    ''' <summary>
    ''' Each member pairs one envelope namespace, chosen by the Soap11 or Soap12 start of its name,
    ''' with one addressing namespace. The member names double as the literal strings matched by
    ''' GetSoapMessageVersion(String) and tested by the String overloads of NamespaceUri and
    ''' WsaNamespaceUri, so those literals must be kept in step with any rename or new member.
    ''' </summary>
    Public Enum udtSoapMessageVersion
        Soap11 = 1
        Soap12 = 2
        Soap11WSAddressing10 = 3
        Soap11WSAddressingAugust2004 = 4
        Soap12WSAddressing10 = 5
        Soap12WSAddressingAugust2004 = 6
        Soap11WSAddressingMarch2004 = 7
        ''' <summary>
        ''' The May2005None members map to the addressing "none" URI in WsaNamespaceUri, for which
        ''' CreateEndpointReference and CreateToAddress carry no reference properties or parameters.
        ''' </summary>
        Soap11WSAddressingMay2005None = 8
        Soap12WSAddressingMay2005None = 9
    End Enum

    ''' <summary>
    ''' Read only by CreateSoapFault12 to pick the Code/Value text; SOAP 1.1 faults ignore it and
    ''' take their faultcode from the sub-code string instead.
    ''' </summary>
    Public Enum udtSoapCodes
        VersionMismatch = 1
        Sender = 2
        Receiver = 3
    End Enum

    ''' <summary>
    ''' Read only by CreateSoapFault12, which always writes a Role element from it; SOAP 1.1 faults
    ''' ignore it.
    ''' </summary>
    Public Enum udtSoapRoles
        RoleNext = 1
        RoleNone = 2
        RoleUltimateReceiver = 3
    End Enum

#End Region 'Enumerations

#Region "     Methods"

    ''' <summary>
    ''' Starts the private overload at retry count 0. A call therefore makes up to five attempts,
    ''' with waits of 10, 20, 30 and 40 seconds between them (100 seconds of sleeping in all) before
    ''' the last error is thrown. Each attempt may send a second request if the server rejects the
    ''' content type. The caller's document is not changed, and the reply comes back as a new
    ''' XmlDocument.
    ''' </summary>
    Public Shared Function SendHttp(ByVal aobjXmlSoapEnvelopeDoc As XmlDocument) As XmlDocument

        Return SendHttp(aobjXmlSoapEnvelopeDoc, 0)

    End Function

    ''' <summary>
    ''' Performs one attempt and recurses with aintRetryCount + 1 on failure. The envelope is passed
    ''' ByRef but never reassigned, so every retry re-reads the same caller document from scratch.
    ''' </summary>
    Private Shared Function SendHttp(ByRef aobjXmlSoapEnvelopeDoc As XmlDocument, _
                                     ByVal aintRetryCount As Integer) As XmlDocument

        Dim objXmlSoapEnvelopeDoc As XmlDocument
        Dim strSoapAction As String
        Dim strToAddress As String = ""
        Dim objUri As Uri
        Dim objHttpRequest As WebRequest
        ' Initialised to Nothing so the cleanup in the outer Catch can tell whether the response
        ' and reader were opened before the failure.
        Dim objHttpResponse As WebResponse = Nothing
        Dim objStreamReader As StreamReader = Nothing
        Dim strResponse As String = ""
        Dim objStreamWriter As StreamWriter
        Dim objXmlResponseDoc As XmlDocument

        Try

            ' Works on a reparsed copy loaded with PreserveWhitespace False. Whitespace-only text
            ' between elements is dropped from what is posted, and the caller's document is left
            ' untouched.
            objXmlSoapEnvelopeDoc = New XmlDocument
            objXmlSoapEnvelopeDoc.PreserveWhitespace = False
            objXmlSoapEnvelopeDoc.LoadXml(aobjXmlSoapEnvelopeDoc.OuterXml)

            ' Action and To are matched by local name only, under any namespace, as direct
            ' children of a Header child of the root. A missing one throws inside the outer Try,
            ' so it goes through the same waits and retries as a network error before it reaches
            ' the caller.
            If objXmlSoapEnvelopeDoc.DocumentElement.SelectSingleNode("*[local-name(.)='Header']/*[local-name(.)='Action']") Is Nothing Then
                Throw New Exception("Missing Action")
            End If
            ' The SOAPAction HTTP header value is the Action text wrapped in double quote
            ' characters, e.g. urn:demo:Submit is sent as "urn:demo:Submit".
            strSoapAction = """" & objXmlSoapEnvelopeDoc.DocumentElement.SelectSingleNode("*[local-name(.)='Header']/*[local-name(.)='Action']").InnerText & """"

            If objXmlSoapEnvelopeDoc.DocumentElement.SelectSingleNode("*[local-name(.)='Header']/*[local-name(.)='To']") Is Nothing Then
                Throw New Exception("Missing To address")
            End If
            strToAddress = objXmlSoapEnvelopeDoc.DocumentElement.SelectSingleNode("*[local-name(.)='Header']/*[local-name(.)='To']").InnerText

            ' The To text must be an absolute URI or the Uri constructor throws. WebRequest.Create
            ' then picks the request type from its scheme.
            objUri = New Uri(strToAddress)

            ' Method, SOAPAction and ContentType are all set before GetRequestStream is called,
            ' because request headers can no longer be changed once the body stream has been
            ' opened.
            objHttpRequest = WebRequest.Create(objUri)
            objHttpRequest.Headers.Set(HttpRequestHeader.KeepAlive, "False")
            objHttpRequest.Method = "POST"
            objHttpRequest.Headers.Add("SOAPAction", strSoapAction)

            objHttpRequest.ContentType = "text/xml;charset=UTF-8"
            ' UTF8Encoding(False) writes no byte order mark, matching the charset named in
            ' ContentType. Closing the writer also closes the request stream, which has to happen
            ' before GetResponse is called.
            objStreamWriter = New StreamWriter(objHttpRequest.GetRequestStream(), New System.Text.UTF8Encoding(False))
            objStreamWriter.Write(objXmlSoapEnvelopeDoc.OuterXml)
            objStreamWriter.Close()

            ' Try with one content type first, and then with the SOAP 1.2 content type
            ' (application/soap+xml) if the server rejects the first one.
            Try
                objHttpResponse = objHttpRequest.GetResponse()
            Catch objEx As Exception

                ' The fallback depends on the exact text of the exception message, including both
                ' content types quoted in it. Any other message, even a slightly different wording
                ' of the same 415 error, takes the Else path.
                If objEx.Message = "The remote server returned an error: (415) Cannot process the message because the content type 'text/xml;charset=UTF-8' was not the expected type 'application/soap+xml; charset=utf-8'.." Then
                    ' The refused response is closed before the second attempt.
                    CType(objEx, WebException).Response.Close()
                    ' A fresh request is built because a WebRequest cannot be sent twice. The
                    ' headers are repeated unchanged, and only ContentType switches to the SOAP
                    ' 1.2 media type.
                    objHttpRequest = WebRequest.Create(objUri)
                    objHttpRequest.Headers.Set(HttpRequestHeader.KeepAlive, "False")
                    objHttpRequest.Method = "POST"
                    objHttpRequest.Headers.Add("SOAPAction", strSoapAction)

                    objHttpRequest.ContentType = "application/soap+xml; charset=utf-8"
                    objStreamWriter = New StreamWriter(objHttpRequest.GetRequestStream(), New System.Text.UTF8Encoding(False))
                    objStreamWriter.Write(objXmlSoapEnvelopeDoc.OuterXml)
                    objStreamWriter.Close()

                    ' If this second request fails too, the exception leaves the inner Catch and
                    ' lands in the outer Catch, so the next retry starts again with text/xml.
                    objHttpResponse = objHttpRequest.GetResponse()
                Else
                    ' Rethrowing here exits the inner Catch into the outer one, which treats the
                    ' failure like any other and schedules a retry.
                    Throw objEx
                End If

            End Try

            ' The reply is decoded as UTF-8 whatever charset the server declares. The reader and
            ' response are closed and then set to Nothing, so the cleanup in the outer Catch skips
            ' them if a later step throws.
            objStreamReader = New StreamReader(objHttpResponse.GetResponseStream(), System.Text.Encoding.UTF8)
            strResponse = objStreamReader.ReadToEnd()
            objStreamReader.Close()
            objStreamReader = Nothing
            objHttpResponse.Close()
            objHttpResponse = Nothing

            objUri = Nothing
            objHttpRequest = Nothing

        Catch objEx As Exception

            ' Cleanup runs before any wait, so no response stream or connection is held open
            ' during the 10 to 40 seconds of sleeping. The reader is closed before the response it
            ' reads from.
            If Not objStreamReader Is Nothing Then
                objStreamReader.Close()
                objStreamReader = Nothing
            End If

            If Not objHttpResponse Is Nothing Then
                objHttpResponse.Close()
                objHttpResponse = Nothing
            End If
            ' An error status comes with a response of its own, which is closed too.
            If TypeOf objEx Is WebException AndAlso Not CType(objEx, WebException).Response Is Nothing Then
                CType(objEx, WebException).Response.Close()
            End If

            objUri = Nothing
            objHttpRequest = Nothing

            ' Backoff by attempt: count 0 waits 10 s, count 1 waits 20 s, count 2 waits 30 s and
            ' count 3 waits 40 s, each then recursing. At count 4 the fifth failure is thrown to
            ' the caller. Thread.Sleep blocks the calling thread for the whole wait.
            If aintRetryCount = 0 Then
                Threading.Thread.Sleep(10000)
                Return SendHttp(aobjXmlSoapEnvelopeDoc, aintRetryCount + 1)
            ElseIf aintRetryCount = 1 Then
                Threading.Thread.Sleep(20000)
                Return SendHttp(aobjXmlSoapEnvelopeDoc, aintRetryCount + 1)
            ElseIf aintRetryCount = 2 Then
                Threading.Thread.Sleep(30000)
                Return SendHttp(aobjXmlSoapEnvelopeDoc, aintRetryCount + 1)
            ElseIf aintRetryCount = 3 Then
                Threading.Thread.Sleep(40000)
                Return SendHttp(aobjXmlSoapEnvelopeDoc, aintRetryCount + 1)
            Else
                ' Only the exception from the last attempt reaches the caller; the exceptions from
                ' earlier attempts are discarded.
                Throw objEx
            End If

        End Try

        ' Parsing sits outside the retry block. A reply that arrives but is not XML, including an
        ' empty body, fails at once and is not retried.
        Try
            objXmlResponseDoc = New XmlDocument
            objXmlResponseDoc.LoadXml(strResponse)
        Catch objEx As Exception
            ' The new exception's text keeps only the parser's message; the original exception is
            ' not attached as InnerException.
            Throw New Exception("Invalid XML in response: " & objEx.Message)
        End Try

        Return objXmlResponseDoc

    End Function

#End Region 'Methods

#Region "     SOAP Namespaces"

    ''' <summary>
    ''' Chooses the envelope namespace by substring, testing Soap11 before Soap12. Any string
    ''' containing a version name works, e.g. Soap12WSAddressing10 gives the SOAP 1.2 namespace. A
    ''' string with neither substring throws.
    ''' </summary>
    Public Shared ReadOnly Property NamespaceUri(ByVal astrSoapMessageVersion As String) As String
        Get

            If astrSoapMessageVersion.Contains("Soap11") Then
                Return "http://schemas.xmlsoap.org/soap/envelope/"
            ElseIf astrSoapMessageVersion.Contains("Soap12") Then
                Return "http://www.w3.org/2003/05/soap-envelope"
            Else
                Throw New Exception("Unknwon Soap Message Version")
            End If

        End Get
    End Property

    ''' <summary>
    ''' Members whose names start with Soap11 map to the SOAP 1.1 envelope namespace and those
    ''' starting with Soap12 map to the SOAP 1.2 one, in agreement with the String overload.
    ''' </summary>
    Public Shared ReadOnly Property NamespaceUri(ByVal audtSoapMessageVersion As udtSoapMessageVersion) As String
        Get

            Dim strNamespaceUri As String = ""

            Select Case audtSoapMessageVersion
                Case udtSoapMessageVersion.Soap11
                    strNamespaceUri = "http://schemas.xmlsoap.org/soap/envelope/"
                Case udtSoapMessageVersion.Soap11WSAddressing10
                    strNamespaceUri = "http://schemas.xmlsoap.org/soap/envelope/"
                Case udtSoapMessageVersion.Soap11WSAddressingAugust2004
                    strNamespaceUri = "http://schemas.xmlsoap.org/soap/envelope/"
                Case udtSoapMessageVersion.Soap12
                    strNamespaceUri = "http://www.w3.org/2003/05/soap-envelope"
                Case udtSoapMessageVersion.Soap12WSAddressing10
                    strNamespaceUri = "http://www.w3.org/2003/05/soap-envelope"
                Case udtSoapMessageVersion.Soap12WSAddressingAugust2004
                    strNamespaceUri = "http://www.w3.org/2003/05/soap-envelope"
                Case udtSoapMessageVersion.Soap11WSAddressingMarch2004
                    strNamespaceUri = "http://schemas.xmlsoap.org/soap/envelope/"
                Case udtSoapMessageVersion.Soap11WSAddressingMay2005None
                    strNamespaceUri = "http://schemas.xmlsoap.org/soap/envelope/"
                Case udtSoapMessageVersion.Soap12WSAddressingMay2005None
                    strNamespaceUri = "http://www.w3.org/2003/05/soap-envelope"
                ' A VB enum variable can hold any Integer, so a value outside 1 to 9, such as 0,
                ' reaches this arm and throws.
                Case Else
                    Throw New Exception("Unknown Soap Message Version")
            End Select

            Return strNamespaceUri

        End Get
    End Property

    ''' <summary>
    ''' Maps by substring. For example, Soap11WSAddressingMay2005None contains AddressingMay2005None
    ''' and gets the none URI, while Soap12WSAddressing10 contains Addressing10. Plain Soap11 or
    ''' Soap12 matches no test and falls to the final Else, which returns the same URI the enum
    ''' overload gives them. An unrecognised string also falls through rather than throwing. The
    ''' method accepts spellings such as AddressingNone and Addressing200408, which are not enum
    ''' member names.
    ''' </summary>
    Public Shared ReadOnly Property WsaNamespaceUri(ByVal astrSoapMessageVersion As String) As String
        Get

            'The order of the tests matters, so that a version string is not matched
            'by a more general condition that is tested before it

            If astrSoapMessageVersion.Contains("AddressingNone") Then
                Return "http://schemas.microsoft.com/ws/2005/05/addressing/none"
            ElseIf astrSoapMessageVersion.Contains("AddressingMay2005None") Then
                Return "http://schemas.microsoft.com/ws/2005/05/addressing/none"
            ElseIf astrSoapMessageVersion.Contains("Addressing10") Then
                Return "http://www.w3.org/2005/08/addressing"
            ElseIf astrSoapMessageVersion.Contains("Addressing200408") Then
                Return "http://schemas.xmlsoap.org/ws/2004/08/addressing"
            ElseIf astrSoapMessageVersion.Contains("AddressingAugust2004") Then
                Return "http://schemas.xmlsoap.org/ws/2004/08/addressing"
            ElseIf astrSoapMessageVersion.Contains("WSAddressingMarch2004") Then
                Return "http://schemas.xmlsoap.org/ws/2004/03/addressing"
            ElseIf astrSoapMessageVersion.Contains("WSAddressingMarch2004") Then
                Return "http://schemas.xmlsoap.org/ws/2004/03/addressing"
            Else
                Return "http://schemas.xmlsoap.org/ws/2004/08/addressing"
            End If

        End Get
    End Property

    ''' <summary>
    ''' Plain Soap11 and Soap12 get the same addressing namespace as the AddressingAugust2004
    ''' members, so envelopes built for them still carry WS-Addressing headers. Because
    ''' CreateSoapEnvelope always writes a MessageID, GetSoapMessageVersion later reports such an
    ''' envelope as the matching WSAddressingAugust2004 member rather than plain Soap11 or Soap12.
    ''' </summary>
    Public Shared ReadOnly Property WsaNamespaceUri(ByVal audtSoapMessageVersion As udtSoapMessageVersion) As String
        Get

            Dim strWsaNamespaceUri As String = ""

            Select Case audtSoapMessageVersion

                Case udtSoapMessageVersion.Soap11

                    strWsaNamespaceUri = "http://schemas.xmlsoap.org/ws/2004/08/addressing"

                Case udtSoapMessageVersion.Soap12

                    strWsaNamespaceUri = "http://schemas.xmlsoap.org/ws/2004/08/addressing"

                Case udtSoapMessageVersion.Soap11WSAddressing10

                    strWsaNamespaceUri = "http://www.w3.org/2005/08/addressing"


                Case udtSoapMessageVersion.Soap12WSAddressing10

                    strWsaNamespaceUri = "http://www.w3.org/2005/08/addressing"

                Case udtSoapMessageVersion.Soap11WSAddressingAugust2004

                    strWsaNamespaceUri = "http://schemas.xmlsoap.org/ws/2004/08/addressing"

                Case udtSoapMessageVersion.Soap12WSAddressingAugust2004

                    strWsaNamespaceUri = "http://schemas.xmlsoap.org/ws/2004/08/addressing"

                Case udtSoapMessageVersion.Soap11WSAddressingMarch2004

                    strWsaNamespaceUri = "http://schemas.xmlsoap.org/ws/2004/03/addressing"


                Case udtSoapMessageVersion.Soap11WSAddressingMay2005None

                    strWsaNamespaceUri = "http://schemas.microsoft.com/ws/2005/05/addressing/none"

                Case udtSoapMessageVersion.Soap12WSAddressingMay2005None

                    strWsaNamespaceUri = "http://schemas.microsoft.com/ws/2005/05/addressing/none"

                Case Else

                    ' As with NamespaceUri, an Integer outside the defined members lands here and
                    ' throws.
                    Throw New Exception("Unknown Soap Message Version")

            End Select

            Return strWsaNamespaceUri

        End Get
    End Property

#End Region 'SOAP Namespaces

#Region "     WSE Namespaces"

    ''' <summary>
    ''' Returns a constant namespace string; no version choice is involved.
    ''' </summary>
    Public Shared ReadOnly Property WseNamespaceUri() As String
        Get
            Return "http://schemas.xmlsoap.org/ws/2004/08/eventing"
        End Get
    End Property

    ''' <summary>
    ''' Returns a constant namespace string that qualifies every element written by
    ''' CreateSecurityUsernameToken.
    ''' </summary>
    Public Shared ReadOnly Property WsseNamespaceUri() As String
        Get
            Return "http://docs.oasis-open.org/wss/2004/01/oasis-200401-wss-wssecurity-secext-1.0.xsd"
        End Get
    End Property

#End Region 'WSE Namespaces

#Region "     Create Endpoint References"

    ''' <summary>
    ''' Returns the live ReplyTo or FaultTo element inside the given envelope, not a copy, so
    ''' editing it changes that envelope. For a fault it prefers FaultTo and falls back to ReplyTo;
    ''' otherwise only ReplyTo is examined. Both are matched by local name under any namespace, and
    ''' Nothing is returned when the header lacks them. The result fits the To parameter of
    ''' CreateSoapEnvelope or CreateSoapFault.
    ''' </summary>
    Public Shared Function GetReplyEndpointReference(ByVal aobjXmlSoapEnvelopeDoc As XmlDocument, _
                             Optional ByVal ablnIsFault As Boolean = False) As XmlNode

        Dim objXmlReplyTo As XmlNode

        objXmlReplyTo = Nothing

        If ablnIsFault Then

            If Not aobjXmlSoapEnvelopeDoc.DocumentElement.SelectSingleNode("*[local-name(.)='Header']/*[local-name(.)='FaultTo']") Is Nothing Then
                objXmlReplyTo = aobjXmlSoapEnvelopeDoc.DocumentElement.SelectSingleNode("*[local-name(.)='Header']/*[local-name(.)='FaultTo']")
            ElseIf Not aobjXmlSoapEnvelopeDoc.DocumentElement.SelectSingleNode("*[local-name(.)='Header']/*[local-name(.)='ReplyTo']") Is Nothing Then
                objXmlReplyTo = aobjXmlSoapEnvelopeDoc.DocumentElement.SelectSingleNode("*[local-name(.)='Header']/*[local-name(.)='ReplyTo']")
            End If

        Else

            objXmlReplyTo = aobjXmlSoapEnvelopeDoc.DocumentElement.SelectSingleNode("*[local-name(.)='Header']/*[local-name(.)='ReplyTo']")
        End If

        Return objXmlReplyTo

    End Function

    ''' <summary>
    ''' Builds a standalone wsa:EndpointReference document in the addressing namespace of the given
    ''' version, with the address as wsa:Address text. The element children of
    ''' aobjXmlReferenceParametersNode, not the node itself, are deep-copied. For the March2004 and
    ''' August2004 namespaces they go under ReferenceProperties, for the WS-Addressing 1.0 namespace
    ''' under ReferenceParameters, and for the none namespace they are dropped. A non-empty via is
    ''' appended last as r:via in the referral namespace.
    ''' </summary>
    Public Shared Function CreateEndpointReference(ByVal astrAddress As String, _
                                                   ByVal audtSoapMessageVersion As udtSoapMessageVersion, _
                                                   Optional ByVal astrVia As String = "", _
                                                   Optional ByVal aobjXmlReferenceParametersNode As XmlNode = Nothing) As XmlDocument

        Dim objXmlEndpointReferenceDoc As XmlDocument
        Dim objXmlEndpointReferenceElement As XmlElement
        Dim strWsaNamespaceUri As String

        objXmlEndpointReferenceDoc = New XmlDocument
        strWsaNamespaceUri = WsaNamespaceUri(audtSoapMessageVersion)
        ' objXmlEndpointReferenceElement is reused as a scratch variable for each new child; the
        ' root stays reachable through DocumentElement.
        objXmlEndpointReferenceElement = objXmlEndpointReferenceDoc.CreateElement("wsa:EndpointReference", strWsaNamespaceUri)
        objXmlEndpointReferenceDoc.AppendChild(objXmlEndpointReferenceElement)

        objXmlEndpointReferenceElement = objXmlEndpointReferenceDoc.CreateElement("wsa:Address", strWsaNamespaceUri)
        objXmlEndpointReferenceElement.InnerText = astrAddress
        objXmlEndpointReferenceDoc.DocumentElement.AppendChild(objXmlEndpointReferenceElement)

        If Not aobjXmlReferenceParametersNode Is Nothing Then

            Select Case strWsaNamespaceUri

                Case "http://schemas.xmlsoap.org/ws/2004/03/addressing"

                    objXmlEndpointReferenceElement = objXmlEndpointReferenceDoc.CreateElement("wsa:ReferenceProperties", strWsaNamespaceUri)

                    ' SelectNodes("*") takes element children only, so text or comments directly
                    ' under the parameters node are not copied. ImportNode with True copies each
                    ' element's whole subtree into this document.
                    For Each objXmlParameterNode As XmlNode In aobjXmlReferenceParametersNode.SelectNodes("*")
                        objXmlEndpointReferenceElement.AppendChild(objXmlEndpointReferenceDoc.ImportNode(objXmlParameterNode, True))
                    Next

                    objXmlEndpointReferenceDoc.DocumentElement.AppendChild(objXmlEndpointReferenceElement)

                Case "http://schemas.xmlsoap.org/ws/2004/08/addressing"

                    objXmlEndpointReferenceElement = objXmlEndpointReferenceDoc.CreateElement("wsa:ReferenceProperties", strWsaNamespaceUri)

                    For Each objXmlParameterNode As XmlNode In aobjXmlReferenceParametersNode.SelectNodes("*")
                        objXmlEndpointReferenceElement.AppendChild(objXmlEndpointReferenceDoc.ImportNode(objXmlParameterNode, True))
                    Next

                    objXmlEndpointReferenceDoc.DocumentElement.AppendChild(objXmlEndpointReferenceElement)

                Case "http://www.w3.org/2005/08/addressing"

                    objXmlEndpointReferenceElement = objXmlEndpointReferenceDoc.CreateElement("wsa:ReferenceParameters", strWsaNamespaceUri)

                    For Each objXmlParameterNode As XmlNode In aobjXmlReferenceParametersNode.SelectNodes("*")
                        objXmlEndpointReferenceElement.AppendChild(objXmlEndpointReferenceDoc.ImportNode(objXmlParameterNode, True))
                    Next

                    objXmlEndpointReferenceDoc.DocumentElement.AppendChild(objXmlEndpointReferenceElement)

                ' Parameters supplied with the none namespace are discarded without error; the
                ' Address and via are still written.
                Case "http://schemas.microsoft.com/ws/2005/05/addressing/none"

                    'No reference properties

                Case Else

                    ' This Select must stay in step with WsaNamespaceUri: a URI that mapping
                    ' returns but this list lacks raises here.
                    Err.Raise(-1, "Int_Util_03.SOAP.CreateEndpointReference", "Unknown Soap Version")
            End Select

        End If

        ' astrVia defaults to an empty string, which means no via. Length is read directly, so
        ' callers pass "" rather than Nothing.
        If astrVia.Length > 0 Then
            objXmlEndpointReferenceElement = objXmlEndpointReferenceDoc.CreateElement("r:via", "http://schemas.xmlsoap.org/ws/2001/10/referral")
            objXmlEndpointReferenceElement.InnerText = astrVia
            objXmlEndpointReferenceDoc.DocumentElement.AppendChild(objXmlEndpointReferenceElement)
        End If

        Return objXmlEndpointReferenceDoc

    End Function

    ''' <summary>
    ''' Restates an existing endpoint reference, from any addressing version, in the given version.
    ''' It extracts the Address, via and reference data and rebuilds them through the String
    ''' overload. For example, a ReferenceProperties block read from an August2004 reference comes
    ''' out as ReferenceParameters when the target is Soap12WSAddressing10. The node must have an
    ''' Address child; otherwise SelectSingleNode returns Nothing and reading InnerText throws.
    ''' </summary>
    Public Shared Function CreateEndpointReference(ByVal aobjXmlEndpointReferenceNode As XmlNode, _
                                                   ByVal audtSoapMessageVersion As udtSoapMessageVersion) As XmlDocument

        Dim strAddress As String
        Dim objXmlViaNode As XmlNode
        Dim strVia As String
        Dim objXmlReferenceParametersNode As XmlNode

        strAddress = aobjXmlEndpointReferenceNode.SelectSingleNode("*[local-name(.)='Address']").InnerText
        objXmlViaNode = aobjXmlEndpointReferenceNode.SelectSingleNode("*[local-name(.)='via']")
        ' ReferenceProperties wins when both blocks are present, and only one block is carried
        ' over.
        objXmlReferenceParametersNode = aobjXmlEndpointReferenceNode.SelectSingleNode("*[local-name(.)='ReferenceProperties']")
        If objXmlReferenceParametersNode Is Nothing Then
            objXmlReferenceParametersNode = aobjXmlEndpointReferenceNode.SelectSingleNode("*[local-name(.)='ReferenceParameters']")
        End If

        ' A missing via becomes an empty string, which the String overload treats as no via.
        If Not objXmlViaNode Is Nothing Then
            strVia = objXmlViaNode.InnerText
        Else
            strVia = ""
        End If

        Return CreateEndpointReference(strAddress, audtSoapMessageVersion, strVia, objXmlReferenceParametersNode)

    End Function

#End Region 'Create Endpoint References

#Region "     Used Existing XML"

    'This function checks the message version but can give incorrect results if an incorrect combination of:
    'soap envelope namespace, wsa namepsace or subsequent wsa elements have been used - for example using
    'the soap1.2 envelope namespace with wsa 2004/08 namespace, or changing 
    'the namespace or elements after the initial namespaces e.g. use of a reply address
    'whihc is a later version than the namespace used for to, from, replyto, faultto and action element 
    Public Shared Function GetSoapMessageVersion(ByVal aobjXmlSoapEnvelope As XmlDocument) As udtSoapMessageVersion

        Dim strEnvelopeNamespace As String
        Dim strWsaNamespace As String

        ' The envelope namespace comes from the root element. The addressing namespace comes from
        ' the first header found among MessageID, Action, ReplyTo and To, in that order. For
        ' example, a SOAP 1.1 root with a MessageID in the WS-Addressing 1.0 namespace returns
        ' Soap11WSAddressing10.
        strEnvelopeNamespace = aobjXmlSoapEnvelope.DocumentElement.NamespaceURI

        'Look for a MessageID Element and use its namespace as the wsa namespace
        'This should work if originial message used any version of wsa namespace other than NONE.
        'If original message used a messge id but the WSA namepsace was changed to 'none' in error then
        'result could be different
        If Not aobjXmlSoapEnvelope.DocumentElement.SelectSingleNode("*[local-name(.)='Header']/*[local-name(.)='MessageID']") Is Nothing Then
            strWsaNamespace = aobjXmlSoapEnvelope.DocumentElement.SelectSingleNode("*[local-name(.)='Header']/*[local-name(.)='MessageID']").NamespaceURI
        ElseIf Not aobjXmlSoapEnvelope.DocumentElement.SelectSingleNode("*[local-name(.)='Header']/*[local-name(.)='Action']") Is Nothing Then
            strWsaNamespace = aobjXmlSoapEnvelope.DocumentElement.SelectSingleNode("*[local-name(.)='Header']/*[local-name(.)='Action']").NamespaceURI
        ElseIf Not aobjXmlSoapEnvelope.DocumentElement.SelectSingleNode("*[local-name(.)='Header']/*[local-name(.)='ReplyTo']") Is Nothing Then
            strWsaNamespace = aobjXmlSoapEnvelope.DocumentElement.SelectSingleNode("*[local-name(.)='Header']/*[local-name(.)='ReplyTo']").NamespaceURI
        ElseIf Not aobjXmlSoapEnvelope.DocumentElement.SelectSingleNode("*[local-name(.)='Header']/*[local-name(.)='To']") Is Nothing Then
            strWsaNamespace = aobjXmlSoapEnvelope.DocumentElement.SelectSingleNode("*[local-name(.)='Header']/*[local-name(.)='To']").NamespaceURI
        Else
            ' NONE is a marker, not a namespace; it exists to fall into the Case "NONE" arms
            ' below, which return plain Soap11 or Soap12.
            strWsaNamespace = "NONE"
        End If

        ' The inner Selects cover only the pairs the enum defines. A SOAP 1.2 envelope using the
        ' March2004 addressing namespace has no member and raises, as does any unrecognised
        ' envelope namespace. Err.Raise throws, so every path either returns a member or raises.
        Select Case strEnvelopeNamespace

            Case "http://schemas.xmlsoap.org/soap/envelope/"

                Select Case strWsaNamespace

                    Case "http://schemas.xmlsoap.org/ws/2004/08/addressing"

                        Return udtSoapMessageVersion.Soap11WSAddressingAugust2004

                    Case "http://www.w3.org/2005/08/addressing"

                        Return udtSoapMessageVersion.Soap11WSAddressing10

                    Case "http://schemas.xmlsoap.org/ws/2004/03/addressing"

                        Return udtSoapMessageVersion.Soap11WSAddressingMarch2004

                    Case "http://schemas.microsoft.com/ws/2005/05/addressing/none"

                        Return udtSoapMessageVersion.Soap11WSAddressingMay2005None

                    Case "NONE"

                        Return udtSoapMessageVersion.Soap11

                    Case Else

                        Err.Raise(-1, "Int_Util_03.SOAP.GetSoapVersion", "Unknown WSA Namespace")

                End Select

            Case "http://www.w3.org/2003/05/soap-envelope"

                Select Case strWsaNamespace

                    Case "http://schemas.xmlsoap.org/ws/2004/08/addressing"

                        Return udtSoapMessageVersion.Soap12WSAddressingAugust2004

                    Case "http://www.w3.org/2005/08/addressing"

                        Return udtSoapMessageVersion.Soap12WSAddressing10

                    Case "http://schemas.microsoft.com/ws/2005/05/addressing/none"

                        Return udtSoapMessageVersion.Soap12WSAddressingMay2005None


                    Case "NONE"

                        Return udtSoapMessageVersion.Soap12

                    Case Else

                        Err.Raise(-1, "Int_Util_03.SOAP.GetSoapVersion", "Unknown WSA Namespace")

                End Select

            Case Else

                Err.Raise(-1, "Int_Util_03.SOAP.GetSoapVersion", "Unknown Soap Namespace")

        End Select

    End Function

    ''' <summary>
    ''' Matches exact enum member names, the form produced by udtSoapMessageVersion.ToString().
    ''' Anything else throws, including a partial name such as Soap11WSAddressing, unlike the
    ''' substring tests in the String overloads of NamespaceUri and WsaNamespaceUri.
    ''' </summary>
    Public Shared Function GetSoapMessageVersion(ByVal astrSoapMessageVersionString As String) As udtSoapMessageVersion

        Select Case astrSoapMessageVersionString
            Case "Soap11"
                Return udtSoapMessageVersion.Soap11
            Case "Soap11WSAddressing10"
                Return udtSoapMessageVersion.Soap11WSAddressing10
            Case "Soap11WSAddressingAugust2004"
                Return udtSoapMessageVersion.Soap11WSAddressingAugust2004
            Case "Soap11WSAddressingMarch2004"
                Return udtSoapMessageVersion.Soap11WSAddressingMarch2004
            Case "Soap12"
                Return udtSoapMessageVersion.Soap12
            Case "Soap12WSAddressing10"
                Return udtSoapMessageVersion.Soap12WSAddressing10
            Case "Soap12WSAddressingAugust2004"
                Return udtSoapMessageVersion.Soap12WSAddressingAugust2004
            Case "Soap11WSAddressingMay2005None"
                Return udtSoapMessageVersion.Soap11WSAddressingMay2005None
            Case "Soap12WSAddressingMay2005None"
                Return udtSoapMessageVersion.Soap12WSAddressingMay2005None
            Case Else
                Throw New Exception("Unknown Soap Version")
        End Select

    End Function

#End Region 'Used Existing XML

#Region "     Create Soap Envelope"
    ''' <summary>
    ''' Single-body convenience: wraps the element in a one-slot array and forwards every other
    ''' argument unchanged to the array overload.
    ''' </summary>
    Public Shared Function CreateSoapEnvelope(ByVal astrAction As String, _
                                              ByVal aobjXmlToEndpointReferenceNode As XmlNode, _
                                              ByVal audtSoapMessageVersion As udtSoapMessageVersion, _
                                              ByVal aobjXmlBodyElement As XmlElement, _
                                              Optional ByVal aobjXmlOtherHeaderElements As XmlElement() = Nothing, _
                                              Optional ByVal aobjXmlUsernameTokenNode As XmlNode = Nothing, _
                                              Optional ByVal astrRelatesToMessageID As String = "", _
                                              Optional ByVal aobjXmlReplyToEndpointReferenceNode As XmlNode = Nothing, _
                                              Optional ByVal aobjXmlFaultToEndpointReferenceNode As XmlNode = Nothing, _
                                              Optional ByVal aobjXmlFromEndpointReferenceNode As XmlNode = Nothing) As XmlDocument

        ' In VB, Dim x(0) declares an array whose upper bound is 0, i.e. exactly one element.
        Dim objXmlBodyElements(0) As XmlElement

        objXmlBodyElements(0) = aobjXmlBodyElement

        Return CreateSoapEnvelope(astrAction, _
                                  aobjXmlToEndpointReferenceNode, _
                                  audtSoapMessageVersion, _
                                  objXmlBodyElements, _
                                  aobjXmlOtherHeaderElements, _
                                  aobjXmlUsernameTokenNode, _
                                  astrRelatesToMessageID, _
                                  aobjXmlReplyToEndpointReferenceNode, _
                                  aobjXmlFaultToEndpointReferenceNode, _
                                  aobjXmlFromEndpointReferenceNode)

    End Function

    ''' <summary>
    ''' Builds a complete envelope in a new document: an XML declaration, then soap:Envelope with
    ''' Header and Body, with the soap and wsa prefixes bound to the namespaces of the given
    ''' version. Every supplied node is deep-copied with ImportNode, so the caller's nodes stay in
    ''' their own documents and can be reused. Header blocks are appended in a fixed order: To
    ''' reference data, extra headers, Action, a fresh MessageID, RelatesTo, To, username token,
    ''' r:via, ReplyTo, FaultTo, From.
    ''' </summary>
    Public Shared Function CreateSoapEnvelope(ByVal astrAction As String, _
                                              ByVal aobjXmlToEndpointReferenceNode As XmlNode, _
                                              ByVal audtSoapMessageVersion As udtSoapMessageVersion, _
                                              Optional ByVal aobjXmlBodyElements As XmlElement() = Nothing, _
                                              Optional ByVal aobjXmlOtherHeaderElements As XmlElement() = Nothing, _
                                              Optional ByVal aobjXmlUsernameTokenNode As XmlNode = Nothing, _
                                              Optional ByVal astrRelatesToMessageID As String = "", _
                                              Optional ByVal aobjXmlReplyToEndpointReferenceNode As XmlNode = Nothing, _
                                              Optional ByVal aobjXmlFaultToEndpointReferenceNode As XmlNode = Nothing, _
                                              Optional ByVal aobjXmlFromEndpointReferenceNode As XmlNode = Nothing) As XmlDocument

        Dim strSoapNamespace, strWsaNamespace As String

        Dim objXmlSoapEnvelopeDoc As XmlDocument
        Dim objXmlSoapEnvelopeElement As XmlElement
        Dim objXmlSoapHeaderElement As XmlElement
        Dim objXmlSoapBodyElement As XmlElement
        Dim objXmlActionElement As XmlElement
        Dim objXmlMessageIdElement As XmlElement
        Dim objXmlRelatesToElement As XmlElement
        Dim strVia As String = ""
        Dim objXmlReferenceParametersNode As XmlNode = Nothing

        ' Both lookups throw for an undefined enum value before anything is built.
        strSoapNamespace = NamespaceUri(audtSoapMessageVersion)
        strWsaNamespace = WsaNamespaceUri(audtSoapMessageVersion)

        objXmlSoapEnvelopeDoc = New XmlDocument

        objXmlSoapEnvelopeElement = objXmlSoapEnvelopeDoc.CreateElement("soap:Envelope", strSoapNamespace)
        objXmlSoapEnvelopeDoc.AppendChild(objXmlSoapEnvelopeElement)
        ' The declaration is inserted ahead of the root returned by SelectSingleNode("*"), so the
        ' root must already be appended. It names utf-8, the encoding SendHttp uses when it writes
        ' the envelope's OuterXml.
        objXmlSoapEnvelopeDoc.InsertBefore(objXmlSoapEnvelopeDoc.CreateXmlDeclaration("1.0", "utf-8", ""), objXmlSoapEnvelopeDoc.SelectSingleNode("*"))

        objXmlSoapHeaderElement = objXmlSoapEnvelopeDoc.CreateElement("soap:Header", strSoapNamespace)
        objXmlSoapEnvelopeDoc.DocumentElement.AppendChild(objXmlSoapHeaderElement)
        objXmlSoapBodyElement = objXmlSoapEnvelopeDoc.CreateElement("soap:Body", strSoapNamespace)
        objXmlSoapEnvelopeDoc.DocumentElement.AppendChild(objXmlSoapBodyElement)

        ' Declaring xmlns:wsa on the Envelope puts the wsa prefix in scope for every header block
        ' inside it.
        objXmlSoapEnvelopeDoc.DocumentElement.SetAttribute("xmlns:wsa", strWsaNamespace)

        ' aobjXmlToEndpointReferenceNode may be Nothing, as for a fault with no reply address. Both
        ' ReferenceProperties and ReferenceParameters are accepted whatever the target version.
        ' Their child elements become separate header blocks, placed before every other header.
        If Not aobjXmlToEndpointReferenceNode Is Nothing Then objXmlReferenceParametersNode = aobjXmlToEndpointReferenceNode.SelectSingleNode("*[(local-name(.)='ReferenceProperties') or (local-name(.)='ReferenceParameters')]")

        'Reference properties/parameters go in header
        If Not objXmlReferenceParametersNode Is Nothing Then
            ' Only element children are copied; any text sitting directly under the
            ' ReferenceProperties or ReferenceParameters wrapper is skipped.
            For Each objXmlReferencePropertyNode As XmlNode In objXmlReferenceParametersNode.SelectNodes("*")
                objXmlSoapHeaderElement.AppendChild(objXmlSoapEnvelopeDoc.ImportNode(objXmlReferencePropertyNode, True))
            Next
        End If

        ' Caller-supplied headers are copied in array order, after the reference blocks and before
        ' Action; a Nothing array adds none.
        If Not aobjXmlOtherHeaderElements Is Nothing Then
            For Each objXmlElement As XmlElement In aobjXmlOtherHeaderElements
                objXmlSoapHeaderElement.AppendChild(objXmlSoapEnvelopeDoc.ImportNode(objXmlElement, True))
            Next
        End If

        objXmlActionElement = objXmlSoapEnvelopeDoc.CreateElement("wsa:Action", strWsaNamespace)
        objXmlActionElement.InnerText = astrAction
        objXmlSoapHeaderElement.AppendChild(objXmlActionElement)

        objXmlMessageIdElement = objXmlSoapEnvelopeDoc.CreateElement("wsa:MessageID", strWsaNamespace)
        ' Each call generates a new random GUID, so two envelopes built from the same arguments
        ' never share a MessageID. Guid.ToString gives the hyphenated 36-character form, and the
        ' text is uuid: followed by that form.
        objXmlMessageIdElement.InnerText = "uuid:" & System.Guid.NewGuid.ToString
        objXmlSoapHeaderElement.AppendChild(objXmlMessageIdElement)

        ' Length is read directly, so astrRelatesToMessageID must not be Nothing; an empty string
        ' leaves RelatesTo out. CreateSoapFault forwards its own RelatesTo argument here.
        If astrRelatesToMessageID.Length > 0 Then
            objXmlRelatesToElement = objXmlSoapEnvelopeDoc.CreateElement("wsa:RelatesTo", strWsaNamespace)
            objXmlRelatesToElement.InnerText = astrRelatesToMessageID
            objXmlSoapHeaderElement.AppendChild(objXmlRelatesToElement)
        End If

        If Not aobjXmlToEndpointReferenceNode Is Nothing Then
            ' CreateToAddress fills strVia and objXmlReferenceParametersNode through ByRef
            ' arguments. The via it returns drives the r:via block below, so this call must stay
            ' ahead of that test. The reference node it hands back arrives after the reference
            ' blocks were already copied into the header, so it does not change them.
            objXmlSoapHeaderElement.AppendChild(objXmlSoapEnvelopeDoc.ImportNode(CreateToAddress(aobjXmlToEndpointReferenceNode, audtSoapMessageVersion, strVia, objXmlReferenceParametersNode).DocumentElement, True))
        End If

        ' The token node is copied as given, typically the DocumentElement of a
        ' CreateSecurityUsernameToken result.
        If Not aobjXmlUsernameTokenNode Is Nothing Then objXmlSoapHeaderElement.AppendChild(objXmlSoapEnvelopeDoc.ImportNode(aobjXmlUsernameTokenNode, True))
        If strVia.Length > 0 Then
            ' objXmlSoapEnvelopeElement is reused here to hold the via element; the Envelope root
            ' is no longer needed through this variable.
            objXmlSoapEnvelopeElement = objXmlSoapEnvelopeDoc.CreateElement("r:via", "http://schemas.xmlsoap.org/ws/2001/10/referral")
            objXmlSoapEnvelopeElement.InnerText = strVia
            objXmlSoapHeaderElement.AppendChild(objXmlSoapEnvelopeElement)
        End If

        ' ReplyTo, FaultTo and From copy the supplied reference's children as they are, without
        ' the version conversion that To goes through.
        If Not aobjXmlReplyToEndpointReferenceNode Is Nothing Then
            objXmlSoapHeaderElement.AppendChild(objXmlSoapEnvelopeDoc.ImportNode(CreateReplyToAddress(aobjXmlReplyToEndpointReferenceNode, audtSoapMessageVersion).DocumentElement, True))
        End If

        If Not aobjXmlFaultToEndpointReferenceNode Is Nothing Then
            objXmlSoapHeaderElement.AppendChild(objXmlSoapEnvelopeDoc.ImportNode(CreateFaultToAddress(aobjXmlFaultToEndpointReferenceNode, audtSoapMessageVersion).DocumentElement, True))
        End If

        If Not aobjXmlFromEndpointReferenceNode Is Nothing Then
            objXmlSoapHeaderElement.AppendChild(objXmlSoapEnvelopeDoc.ImportNode(CreateFromAddress(aobjXmlFromEndpointReferenceNode, audtSoapMessageVersion).DocumentElement, True))
        End If

        ' Body elements are copied in array order; a Nothing array leaves soap:Body empty.
        If Not aobjXmlBodyElements Is Nothing Then

            For Each objXmlElement As XmlElement In aobjXmlBodyElements

                objXmlSoapBodyElement.AppendChild(objXmlSoapEnvelopeDoc.ImportNode(objXmlElement, True))

            Next

        End If

        Return objXmlSoapEnvelopeDoc

    End Function

#End Region 'Create Soap Envelope

#Region "     Create Soap Envelope Addressing Headers"

    ''' <summary>
    ''' Produces a one-element document holding wsa:To with the reference's Address text. Through
    ''' the ByRef arguments it also reports the via text and the reference block that fits the
    ''' target version. The via argument is written only when a via child exists, and the reference
    ''' argument is left unchanged for the none namespace. In those cases both keep whatever the
    ''' caller passed. For March2004 and August2004 only ReferenceProperties is sought, and for
    ''' WS-Addressing 1.0 only ReferenceParameters, so a block with the other name yields Nothing.
    ''' </summary>
    Public Shared Function CreateToAddress(ByVal aobjXmlEndpointReferenceNode As XmlNode, _
                                           ByVal audtSoapMessageVersion As udtSoapMessageVersion, _
                                           Optional ByRef astrVia As String = "", _
                                           Optional ByRef aobjXmlReferenceParametersNode As XmlNode = Nothing) As XmlDocument

        Dim strWsaNamespaceUri As String
        Dim objXmlToAddressDoc As XmlDocument
        Dim objXmlToAddressElement As XmlElement

        strWsaNamespaceUri = WsaNamespaceUri(audtSoapMessageVersion)
        objXmlToAddressDoc = New XmlDocument

        objXmlToAddressElement = objXmlToAddressDoc.CreateElement("wsa:To", strWsaNamespaceUri)
        ' The reference must contain an Address child; without one, InnerText is read from Nothing
        ' and throws.
        objXmlToAddressElement.InnerText = aobjXmlEndpointReferenceNode.SelectSingleNode("*[local-name(.)='Address']").InnerText
        objXmlToAddressDoc.AppendChild(objXmlToAddressElement)

        If Not aobjXmlEndpointReferenceNode.SelectSingleNode("*[local-name(.)='via']") Is Nothing Then
            astrVia = aobjXmlEndpointReferenceNode.SelectSingleNode("*[local-name(.)='via']").InnerText
        End If

        Select Case strWsaNamespaceUri

            Case "http://schemas.xmlsoap.org/ws/2004/03/addressing"

                aobjXmlReferenceParametersNode = aobjXmlEndpointReferenceNode.SelectSingleNode("*[local-name(.)='ReferenceProperties']")

            Case "http://schemas.xmlsoap.org/ws/2004/08/addressing"

                aobjXmlReferenceParametersNode = aobjXmlEndpointReferenceNode.SelectSingleNode("*[local-name(.)='ReferenceProperties']")

            Case "http://www.w3.org/2005/08/addressing"

                aobjXmlReferenceParametersNode = aobjXmlEndpointReferenceNode.SelectSingleNode("*[local-name(.)='ReferenceParameters']")

            Case "http://schemas.microsoft.com/ws/2005/05/addressing/none"

                'No reference properties

            Case Else

                ' Kept in step with WsaNamespaceUri: any URI that property can return but this
                ' Select lacks raises here.
                Err.Raise(-1, "Int_Util_03.SOAP.CreateToAddress", "Unknown Soap Version")

        End Select

        Return objXmlToAddressDoc

    End Function

    ''' <summary>
    ''' Wraps a deep copy of every element child of the given reference (Address, reference data,
    ''' via and so on) in a new wsa:ReplyTo of the target version. The version is used only to pick
    ''' the wrapper's namespace. The children keep their own names and namespaces, so an Address
    ''' from one addressing version stays in that namespace inside a ReplyTo of another.
    ''' CreateEndpointReference(XmlNode, version) can restate the reference first.
    ''' </summary>
    Public Shared Function CreateReplyToAddress(ByVal aobjXmlEndpointReferenceNode As XmlNode, _
                                                ByVal audtSoapMessageVersion As udtSoapMessageVersion) As XmlDocument

        Dim strWsaNamespaceUri As String
        Dim objXmlReplyToAddressDoc As XmlDocument
        Dim objReplyToAddressElement As XmlElement

        strWsaNamespaceUri = WsaNamespaceUri(audtSoapMessageVersion)
        objXmlReplyToAddressDoc = New XmlDocument
        objReplyToAddressElement = objXmlReplyToAddressDoc.CreateElement("wsa:ReplyTo", strWsaNamespaceUri)
        objXmlReplyToAddressDoc.AppendChild(objReplyToAddressElement)

        For Each objXmlNode As XmlNode In aobjXmlEndpointReferenceNode.SelectNodes("*")
            objXmlReplyToAddressDoc.DocumentElement.AppendChild(objXmlReplyToAddressDoc.ImportNode(objXmlNode, True))
        Next

        Return objXmlReplyToAddressDoc

    End Function

    ''' <summary>
    ''' Same shape as CreateReplyToAddress but with a wsa:FaultTo wrapper; GetReplyEndpointReference
    ''' reads this element back when a fault has to be answered.
    ''' </summary>
    Public Shared Function CreateFaultToAddress(ByVal aobjXmlEndpointReferenceNode As XmlNode, _
                                                ByVal audtSoapMessageVersion As udtSoapMessageVersion) As XmlDocument

        Dim strWsaNamespaceUri As String
        Dim objXmlFaultToAddressDoc As XmlDocument
        Dim objXmlFaultToAddressElement As XmlElement

        strWsaNamespaceUri = WsaNamespaceUri(audtSoapMessageVersion)
        objXmlFaultToAddressDoc = New XmlDocument
        objXmlFaultToAddressElement = objXmlFaultToAddressDoc.CreateElement("wsa:FaultTo", strWsaNamespaceUri)
        objXmlFaultToAddressDoc.AppendChild(objXmlFaultToAddressElement)

        For Each objXmlNode As XmlNode In aobjXmlEndpointReferenceNode.SelectNodes("*")
            objXmlFaultToAddressDoc.DocumentElement.AppendChild(objXmlFaultToAddressDoc.ImportNode(objXmlNode, True))
        Next

        Return objXmlFaultToAddressDoc

    End Function

    ''' <summary>
    ''' Same shape as CreateReplyToAddress but with a wsa:From wrapper; CreateSoapEnvelope appends
    ''' it last among the addressing headers.
    ''' </summary>
    Public Shared Function CreateFromAddress(ByVal aobjXmlEndpointReferenceNode As XmlNode, _
                                             ByVal audtSoapMessageVersion As udtSoapMessageVersion) As XmlDocument

        Dim strWsaNamespaceUri As String
        Dim objXmlFromAddressDoc As XmlDocument
        Dim objXmlFromAddressElement As XmlElement

        strWsaNamespaceUri = WsaNamespaceUri(audtSoapMessageVersion)
        objXmlFromAddressDoc = New XmlDocument
        objXmlFromAddressElement = objXmlFromAddressDoc.CreateElement("wsa:From", strWsaNamespaceUri)
        objXmlFromAddressDoc.AppendChild(objXmlFromAddressElement)

        For Each objXmlNode As XmlNode In aobjXmlEndpointReferenceNode.SelectNodes("*")
            objXmlFromAddressDoc.DocumentElement.AppendChild(objXmlFromAddressDoc.ImportNode(objXmlNode, True))
        Next

        Return objXmlFromAddressDoc

    End Function

#End Region 'Create Soap Envelope Addressing Headers

#Region "     Security Headers"

    ''' <summary>
    ''' Returns a document whose root is wsse:Security, holding a UsernameToken with Username and
    ''' Password children, all in the WsseNamespaceUri namespace. The password is written as plain
    ''' text, and its Type attribute names the PasswordText profile, so nothing is hashed or
    ''' encrypted here. Callers pass the DocumentElement to CreateSoapEnvelope or CreateSoapFault as
    ''' the username token node.
    ''' </summary>
    Public Shared Function CreateSecurityUsernameToken(ByVal astrUsername As String, _
                                                       ByVal astrPassword As String, _
                                                       ByVal audtSoapMessageVersion As udtSoapMessageVersion) As XmlDocument

        Dim objXmlSecurityDoc As XmlDocument
        Dim objXmlSecurityElement As XmlElement
        Dim objXmlUsernameTokenElement As XmlElement

        objXmlSecurityDoc = New XmlDocument

        objXmlSecurityElement = objXmlSecurityDoc.CreateElement("wsse:Security", WsseNamespaceUri)

        'Mustunderstand value must match actual soap version being used
        Dim strAttributeValue As String = "1"

        ' The attribute's namespace comes from NamespaceUri(version), so the header carries the
        ' mustUnderstand of the SOAP version it is built for. The value 1 is read as true by both
        ' SOAP 1.1 and SOAP 1.2.
        objXmlSecurityElement.SetAttribute("mustUnderstand", NamespaceUri(audtSoapMessageVersion), strAttributeValue)
        objXmlSecurityDoc.AppendChild(objXmlSecurityElement)

        objXmlUsernameTokenElement = objXmlSecurityDoc.CreateElement("wsse:UsernameToken", WsseNamespaceUri)
        objXmlSecurityDoc.DocumentElement.AppendChild(objXmlUsernameTokenElement)

        ' objXmlSecurityElement is reused for Username and Password once the Security root is
        ' attached; the root stays reachable as DocumentElement.
        objXmlSecurityElement = objXmlSecurityDoc.CreateElement("wsse:Username", WsseNamespaceUri)
        objXmlSecurityElement.InnerText = astrUsername
        objXmlUsernameTokenElement.AppendChild(objXmlSecurityElement)

        objXmlSecurityElement = objXmlSecurityDoc.CreateElement("wsse:Password", WsseNamespaceUri)
        objXmlSecurityElement.InnerText = astrPassword

        objXmlSecurityElement.SetAttribute("Type", "http://docs.oasis-open.org/wss/2004/01/oasis-200401-wss-username-token-profile-1.0#PasswordText")
        objXmlUsernameTokenElement.AppendChild(objXmlSecurityElement)

        Return objXmlSecurityDoc

    End Function

#End Region 'Security Headers

#Region "     SOAP Faults"

    ''' <summary>
    ''' Builds a complete fault envelope, taking the detail from a document. SelectNodes("*") on a
    ''' document yields just its root element, which becomes the single child of the fault's detail.
    ''' The envelope namespace of the version decides the format. SOAP 1.1 uses the sub-code string
    ''' as faultcode and ignores audtSoapCode, audtRole and astrNode, while SOAP 1.2 uses them all.
    ''' aobjXmlDetailDoc must not be Nothing. Neither format adds ReplyTo, FaultTo or From.
    ''' </summary>
    Public Shared Function CreateSoapFault(ByVal audtSoapMessageVersion As udtSoapMessageVersion, _
                                           ByVal audtSoapCode As udtSoapCodes, _
                                           ByVal astrReason As String, _
                                           ByVal audtRole As udtSoapRoles, _
                                           ByVal aobjXmlDetailDoc As XmlDocument, _
                                           Optional ByVal astrSubCode As String = "", _
                                           Optional ByVal astrNode As String = "", _
                                           Optional ByVal aobjXmlToEndpointReferenceNode As XmlNode = Nothing, _
                                           Optional ByVal astrRelatesToMessageID As String = "", _
                                           Optional ByVal aobjXmlUsernameTokenNode As XmlNode = Nothing, _
                                           Optional ByVal aobjXmlOtherHeaderElements As XmlElement() = Nothing) As XmlDocument

        Dim strSoapNamespaceUri As String
        Dim objXmlFaultDoc As XmlDocument
        Dim objXmlDetailNodes As XmlNodeList

        strSoapNamespaceUri = NamespaceUri(audtSoapMessageVersion)

        objXmlDetailNodes = aobjXmlDetailDoc.SelectNodes("*")

        If strSoapNamespaceUri = "http://schemas.xmlsoap.org/soap/envelope/" Then
            objXmlFaultDoc = CreateSoapFault11(audtSoapMessageVersion, astrSubCode, astrReason, objXmlDetailNodes, aobjXmlToEndpointReferenceNode, astrRelatesToMessageID, aobjXmlUsernameTokenNode, aobjXmlOtherHeaderElements)
        ElseIf strSoapNamespaceUri = "http://www.w3.org/2003/05/soap-envelope" Then
            objXmlFaultDoc = CreateSoapFault12(audtSoapMessageVersion, audtSoapCode, astrReason, audtRole, astrSubCode, astrNode, objXmlDetailNodes, aobjXmlToEndpointReferenceNode, astrRelatesToMessageID, aobjXmlUsernameTokenNode, aobjXmlOtherHeaderElements)
        Else
            Err.Raise(-1, "Int_Util_03.Soap.CreateSoapFault", "Unknown Soap Version")
            objXmlFaultDoc = Nothing
        End If

        Return objXmlFaultDoc

    End Function

    ''' <summary>
    ''' String-detail variant. A non-empty astrDetailString becomes the text of an unqualified
    ''' DetailString element in a scratch document, and that document's child list is passed on as
    ''' the detail nodes. For example, "Order 17 not found" ends up as &lt;DetailString&gt;Order 17
    ''' not found&lt;/DetailString&gt; inside detail or soap:Detail. An empty string passes Nothing,
    ''' so no detail element is written at all. astrDetailString must not be Nothing, since Length
    ''' is read.
    ''' </summary>
    Public Shared Function CreateSoapFault(ByVal audtSoapMessageVersion As udtSoapMessageVersion, _
                                           ByVal audtSoapCode As udtSoapCodes, _
                                           ByVal astrReason As String, _
                                           ByVal audtRole As udtSoapRoles, _
                                           Optional ByVal astrDetailString As String = "", _
                                           Optional ByVal astrSubCode As String = "", _
                                           Optional ByVal astrNode As String = "", _
                                           Optional ByVal aobjXmlToEndpointReferenceNode As XmlNode = Nothing, _
                                           Optional ByVal astrRelatesToMessageID As String = "", _
                                           Optional ByVal aobjXmlUsernameTokenNode As XmlNode = Nothing, _
                                           Optional ByVal aobjXmlOtherHeaderElements As XmlElement() = Nothing) As XmlDocument

        Dim strSoapNamespaceUri As String
        Dim objXmlFaultDoc As XmlDocument
        Dim objXmlDetailNodes As XmlNodeList = Nothing
        Dim objXmlDetailElement As XmlElement = Nothing

        strSoapNamespaceUri = NamespaceUri(audtSoapMessageVersion)

        objXmlFaultDoc = New XmlDocument

        If astrDetailString.Length > 0 Then
            objXmlDetailElement = objXmlFaultDoc.CreateElement("DetailString")
            objXmlDetailElement.InnerText = astrDetailString
            objXmlFaultDoc.AppendChild(objXmlDetailElement)
            ' objXmlFaultDoc is reassigned to the builder's result below, but the node list keeps
            ' a reference to the scratch document, so the DetailString element is still available
            ' while the builder copies it.
            objXmlDetailNodes = objXmlFaultDoc.ChildNodes
        End If

        If strSoapNamespaceUri = "http://schemas.xmlsoap.org/soap/envelope/" Then
            objXmlFaultDoc = CreateSoapFault11(audtSoapMessageVersion, astrSubCode, astrReason, objXmlDetailNodes, aobjXmlToEndpointReferenceNode, astrRelatesToMessageID, aobjXmlUsernameTokenNode, aobjXmlOtherHeaderElements)
        ElseIf strSoapNamespaceUri = "http://www.w3.org/2003/05/soap-envelope" Then
            objXmlFaultDoc = CreateSoapFault12(audtSoapMessageVersion, audtSoapCode, astrReason, audtRole, astrSubCode, astrNode, objXmlDetailNodes, aobjXmlToEndpointReferenceNode, astrRelatesToMessageID, aobjXmlUsernameTokenNode, aobjXmlOtherHeaderElements)
        Else
            Err.Raise(-1, "Int_Util_03.Soap.CreateSoapFault", "Unknown Soap Version")
            objXmlFaultDoc = Nothing
        End If

        Return objXmlFaultDoc

    End Function

    ''' <summary>
    ''' Builds the SOAP 1.1 Fault body, with unqualified faultcode, faultstring and optional detail
    ''' children under soap:Fault. It then wraps the body in an envelope whose Action is the fault
    ''' URI, with the RelatesTo, To reference, username token and extra headers taken from the
    ''' arguments.
    ''' </summary>
    Private Shared Function CreateSoapFault11(ByVal audtSoapMessageVersion As udtSoapMessageVersion, _
                                              ByVal astrFaultCodeSubCodeValue As String, _
                                              ByVal astrFaultReason As String, _
                                              ByVal aobjXmlDetailNodes As XmlNodeList, _
                                              ByVal aobjXmlToEndpointReferenceNode As XmlNode, _
                                              ByVal astrRelatesToMessageID As String, _
                                              ByVal aobjXmlUsernameTokenNode As XmlNode, _
                                              Optional ByVal aobjXmlOtherHeaderElements As XmlElement() = Nothing) As XmlDocument

        Dim objXmlFaultDoc As XmlDocument
        Dim strSoapNamespace As String
        Dim objXmlFaultElement As XmlElement
        Dim objXmlDetailElement As XmlElement
        Dim objXmlFaultCodeElement As XmlElement
        Dim objXmlFaultStringElement As XmlElement
        Dim strFaultCodeSubCode() As String
        Dim strPfxCode() As String
        Dim strPfx As String
        Dim strNamespace As String

        ' The Fault is always created in the SOAP 1.1 namespace. This agrees with the envelope
        ' because CreateSoapFault routes only versions with that envelope namespace to this
        ' function.
        strSoapNamespace = NamespaceUri(udtSoapMessageVersion.Soap11)
        objXmlFaultDoc = New XmlDocument
        objXmlFaultElement = objXmlFaultDoc.CreateElement("soap:Fault", strSoapNamespace)
        objXmlFaultDoc.AppendChild(objXmlFaultElement)

        objXmlFaultCodeElement = objXmlFaultDoc.CreateElement("faultcode")

        'Code could be in format pfx:code;namespace to create namespace prefix, or could be just text
        strFaultCodeSubCode = Split(astrFaultCodeSubCodeValue, ";")

        ' Example: app:BadInput;urn:example:errors splits on ; into two parts (UBound 1). The
        ' first part splits on : into app and BadInput, so the faultcode text is app:BadInput,
        ' with xmlns:app set to urn:example:errors. No semicolon, or more than one, gives an
        ' UBound other than 1, and then the whole string is used as text. For example, soap:Server
        ' then resolves through the soap prefix of the enclosing Envelope. An empty string gives
        ' an empty faultcode.
        If UBound(strFaultCodeSubCode) = 1 Then 'Assume will be a namespace and not just random Subcode text here

            strNamespace = strFaultCodeSubCode(1)

            strPfxCode = Split(strFaultCodeSubCode(0), ":")

            If UBound(strPfxCode) = 1 Then

                strPfx = strPfxCode(0)
                objXmlFaultCodeElement.InnerText = strFaultCodeSubCode(0)
                objXmlFaultCodeElement.SetAttribute("xmlns:" & strPfx, strNamespace)

            Else

                ' A first part without exactly one colon raises here, e.g. BadInput;urn:x or
                ' a:b:c;urn:x.
                Err.Raise(-1, "cBroker.CreateSoapFault11", "Invalid format for FaultCodeSubCode: pfx:code;namespace")

            End If

        Else

            objXmlFaultCodeElement.InnerText = astrFaultCodeSubCodeValue

        End If

        objXmlFaultElement.AppendChild(objXmlFaultCodeElement)

        objXmlFaultStringElement = objXmlFaultDoc.CreateElement("faultstring")
        objXmlFaultStringElement.InnerText = astrFaultReason
        objXmlFaultElement.AppendChild(objXmlFaultStringElement)

        ' A Nothing list leaves detail out entirely, while an empty list would still write an
        ' empty detail element.
        If Not aobjXmlDetailNodes Is Nothing Then

            objXmlDetailElement = objXmlFaultDoc.CreateElement("detail")

            For Each objXmlDetailNode As XmlNode In aobjXmlDetailNodes
                Dim objDetailNode As XmlNode = objXmlFaultDoc.ImportNode(objXmlDetailNode, True)
                objXmlDetailElement.AppendChild(objDetailNode)
            Next

            objXmlFaultElement.AppendChild(objXmlDetailElement)

        End If

        'For a SOAP fault, the action element (and possibly other elements?) are supposed to be changed in the SOAP header to:
        'http://schemas.xmlsoap.org/ws/2004/08/addressing/fault

        Return CreateSoapEnvelope("http://schemas.xmlsoap.org/ws/2004/08/addressing/fault", _
                                  aobjXmlToEndpointReferenceNode, _
                                  audtSoapMessageVersion, _
                                  objXmlFaultDoc.DocumentElement, _
                                  aobjXmlOtherHeaderElements, _
                                  aobjXmlUsernameTokenNode, _
                                  astrRelatesToMessageID)

    End Function

    ''' <summary>
    ''' Builds the SOAP 1.2 Fault body by appending, in order, Code with Value and optional Subcode,
    ''' Reason/Text, optional Node, Role and optional Detail. That order matches the child order
    ''' SOAP 1.2 defines for a Fault. The body is then wrapped in an envelope the same way as the
    ''' SOAP 1.1 fault.
    ''' </summary>
    Private Shared Function CreateSoapFault12(ByVal audtSoapMessageVersion As udtSoapMessageVersion, _
                                              ByVal audtSoapCode As udtSoapCodes, _
                                              ByVal astrReason As String, _
                                              ByVal audtRole As udtSoapRoles, _
                                              ByVal astrSubCode As String, _
                                              ByVal astrNode As String, _
                                              ByVal aobjXmlDetailNodes As XmlNodeList, _
                                              ByVal aobjXmlToEndpointReferenceNode As XmlNode, _
                                              ByVal astrRelatesToMessageID As String, _
                                              ByVal aobjXmlUsernameTokenNode As XmlNode, _
                                              Optional ByVal aobjXmlOtherHeaderElements As XmlElement() = Nothing) As XmlDocument

        Dim objXmlFaultDoc As XmlDocument
        Dim strSoapNamespace As String
        Dim objXmlFaultElement As XmlElement
        Dim objXmlDetailElement As XmlElement
        Dim objXmlCodeElement As XmlElement
        Dim objXmlValueElement As XmlElement
        Dim objXmlSubcodeElement As XmlElement
        Dim objXmlReasonElement As XmlElement
        Dim objXmlTextElement As XmlElement
        Dim objXmlNodeElement As XmlElement
        Dim objXmlRoleElement As XmlElement

        Dim objDetailNode As XmlNode
        Dim objImportedDetailNode As XmlNode

        Dim strPfx, strNamespace As String
        Dim strPfxCode(), strSubCodeCode() As String

        ' Fault elements always use the SOAP 1.2 namespace, whichever Soap12 member was given;
        ' CreateSoapFault routes only those members here.
        strSoapNamespace = NamespaceUri(udtSoapMessageVersion.Soap12)
        objXmlFaultDoc = New XmlDocument
        objXmlFaultElement = objXmlFaultDoc.CreateElement("soap:Fault", strSoapNamespace)
        objXmlFaultDoc.AppendChild(objXmlFaultElement)
        ' Declaring the soap prefix explicitly on Fault keeps it in scope for QName text values
        ' such as soap:Sender inside Code, even when the Fault element is read apart from its
        ' Envelope.
        objXmlFaultElement.SetAttribute("xmlns:soap", strSoapNamespace)

        objXmlCodeElement = objXmlFaultDoc.CreateElement("soap:Code", strSoapNamespace)
        objXmlFaultElement.AppendChild(objXmlCodeElement)

        objXmlValueElement = objXmlFaultDoc.CreateElement("soap:Value", strSoapNamespace)

        ' The text is a QName using the soap prefix; for example, udtSoapCodes.Receiver writes
        ' soap:Receiver. An Integer outside the enum raises.
        Select Case audtSoapCode
            Case udtSoapCodes.Sender
                objXmlValueElement.InnerText = "soap:Sender"
            Case udtSoapCodes.Receiver
                objXmlValueElement.InnerText = "soap:Receiver"
            Case udtSoapCodes.VersionMismatch
                objXmlValueElement.InnerText = "soap:VersionMismatch"
            Case Else
                Err.Raise(-1, "Unknown SoapCode Value")
        End Select

        objXmlCodeElement.AppendChild(objXmlValueElement)

        ' The Subcode follows the same pfx:code;namespace convention as the SOAP 1.1 faultcode.
        ' For example, app:Timeout;urn:example:errors writes app:Timeout with xmlns:app declared
        ' on the Value element. Plain text is written as it stands. An empty string leaves Subcode
        ' out, so at most one Subcode level is ever written.
        If astrSubCode.Length > 0 Then

            objXmlSubcodeElement = objXmlFaultDoc.CreateElement("soap:Subcode", strSoapNamespace)
            objXmlCodeElement.AppendChild(objXmlSubcodeElement)

            objXmlValueElement = objXmlFaultDoc.CreateElement("soap:Value", strSoapNamespace)

            'Subcode could be in format pfx:code;namespace to create namespace prefix, or could be just text
            strSubCodeCode = Split(astrSubCode, ";")

            If UBound(strSubCodeCode) = 1 Then 'Assume will be a namespace and not just rnadom Subcode text here

                strNamespace = strSubCodeCode(1)

                strPfxCode = Split(strSubCodeCode(0), ":")

                If UBound(strPfxCode) = 1 Then

                    strPfx = strPfxCode(0)
                    objXmlValueElement.InnerText = strSubCodeCode(0)
                    objXmlValueElement.SetAttribute("xmlns:" & strPfx, strNamespace)

                Else

                    ' Raises when the part before the semicolon lacks exactly one colon, as the
                    ' SOAP 1.1 builder does.
                    Err.Raise(-1, "cBroker.CreateSoapFault", "Invalid format for FaultCodeSubCode: pfx:code;namespace")

                End If

            Else

                objXmlValueElement.InnerText = astrSubCode

            End If

            objXmlSubcodeElement.AppendChild(objXmlValueElement)

        End If

        objXmlReasonElement = objXmlFaultDoc.CreateElement("soap:Reason", strSoapNamespace)
        objXmlFaultElement.AppendChild(objXmlReasonElement)

        objXmlTextElement = objXmlFaultDoc.CreateElement("soap:Text", strSoapNamespace)

        ' xml:lang belongs to the reserved XML namespace, and the reason text is always labelled
        ' en whatever language astrReason is written in.
        objXmlTextElement.SetAttribute("xml:lang", "en")

        objXmlTextElement.InnerText = astrReason
        objXmlReasonElement.AppendChild(objXmlTextElement)

        ' Length is read directly, so astrNode must not be Nothing; an empty string leaves Node
        ' out.
        If astrNode.Length > 0 Then
            objXmlNodeElement = objXmlFaultDoc.CreateElement("soap:Node", strSoapNamespace)
            objXmlNodeElement.InnerText = astrNode
            objXmlFaultElement.AppendChild(objXmlNodeElement)
        End If

        ' Unlike Node, Role is always written, holding one of the three role URIs in the SOAP 1.2
        ' namespace chosen by audtRole.
        objXmlRoleElement = objXmlFaultDoc.CreateElement("soap:Role", strSoapNamespace)

        Select Case audtRole
            Case udtSoapRoles.RoleNext
                objXmlRoleElement.InnerText = "http://www.w3.org/2003/05/soap-envelope/role/next"
            Case udtSoapRoles.RoleNone
                objXmlRoleElement.InnerText = "http://www.w3.org/2003/05/soap-envelope/role/none"
            Case udtSoapRoles.RoleUltimateReceiver
                objXmlRoleElement.InnerText = "http://www.w3.org/2003/05/soap-envelope/role/ultimateReceiver"
            Case Else
                Err.Raise(-1, "Unknown SoapRole Value")
        End Select

        objXmlFaultElement.AppendChild(objXmlRoleElement)


        ' Detail nodes are deep-copied in order under soap:Detail. The CreateSoapFault overloads
        ' pass either the root of the detail document or the single DetailString element.
        If Not aobjXmlDetailNodes Is Nothing Then

            objXmlDetailElement = objXmlFaultDoc.CreateElement("soap:Detail", strSoapNamespace)

            For Each objDetailNode In aobjXmlDetailNodes
                objImportedDetailNode = objXmlFaultDoc.ImportNode(objDetailNode, True)
                objXmlDetailElement.AppendChild(objImportedDetailNode)

            Next

            objXmlFaultElement.AppendChild(objXmlDetailElement)

        End If

        'For a SOAP fault, the action element (and possibly other elements?) are supposed to be changed in the SOAP header to:
        'http://schemas.xmlsoap.org/ws/2004/08/addressing/fault
        Return CreateSoapEnvelope("http://schemas.xmlsoap.org/ws/2004/08/addressing/fault", _
                                  aobjXmlToEndpointReferenceNode, _
                                  audtSoapMessageVersion, _
                                  objXmlFaultDoc.DocumentElement, _
                                  aobjXmlOtherHeaderElements, _
                                  aobjXmlUsernameTokenNode, _
                                  astrRelatesToMessageID)


    End Function

#End Region 'SOAP Faults

End Class
