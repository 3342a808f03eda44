' Loads XSD schemas and XSLT stylesheets from disk, validates documents against schemas, runs
' transforms, and converts objects to and from XML with XmlSerializer. Name-based calls build
' paths as MSCRUNDIR\<runtime environment>\Schemas or \Transforms, with an optional subdirectory,
' and the private full-path loaders retry failed loads before rethrowing. Callers that pass a pair
' of Collections keyed by full path get a cache: one Collection holds the loaded object and the
' other holds its load time as a string, and a timestamp.Xml file in the same folder decides when
' an entry is reloaded. Each transform copies the input document, writes the output into a
' MemoryStream, and the wrappers read that stream back as a document or a string.
Imports System.Xml
Imports System.Xml.Schema
Imports System.Xml.Xsl
Imports System.Xml.Serialization
Imports System.IO

''' <summary>
''' Every member is Shared and no fields are declared, so the class keeps no state of its own; the
''' only cache is the pair of Collections that a caller passes in.
''' </summary>
Public Class Xml

    ''' <summary>
    ''' Returns the fixed namespace that the XML standard reserves for the xml prefix, as used by
    ''' attributes such as xml:lang.
    ''' </summary>
    Public Shared ReadOnly Property NamespaceURI() As String
        Get
            Return "http://www.w3.org/XML/1998/namespace"
        End Get
    End Property

    Public Shared Function RemoveEmptyTags(ByVal aobjXmlInputDoc As XmlDocument) As XmlDocument

        ' Uses the Type overload of TransformXmlDocument, so the stylesheet comes from a
        ' precompiled class and no file is read. The output depends entirely on that class.
        Return TransformXmlDocument(aobjXmlInputDoc, GetType(Util_Remove_Empty_Tags_xsl))

    End Function

    Public Shared Function SerializeObject(ByVal aobjObject As Object) As XmlDocument

        ' The serializer is built from the object's runtime type, so a derived object is written
        ' with its own members. A Nothing argument fails on this line.
        Dim objSerializer As New XmlSerializer(aobjObject.GetType)
        Dim objMemStr As New MemoryStream
        Dim objStrReader As StreamReader
        Dim strMessageText As String
        Dim objXmlDoc As New XmlDocument
        objSerializer.Serialize(objMemStr, aobjObject)
        objStrReader = New StreamReader(objMemStr)
        ' Serialize leaves the stream positioned at its end, so it must be rewound or ReadToEnd
        ' would return an empty string and LoadXml would fail.
        objMemStr.Position = 0
        strMessageText = objStrReader.ReadToEnd()
        objMemStr.Close()
        objXmlDoc.LoadXml(strMessageText)
        Return objXmlDoc

    End Function

    ''' <summary>
    ''' Parses the text once only to read the root element's namespace. That namespace is then given
    ''' to the serializer as its default, so a root in that namespace can match a type whose
    ''' attributes declare none.
    ''' </summary>
    Public Shared Function DeSerializeXmlToType(ByVal astrXML As String, ByVal atypObjectType As Type) As Object

        Dim objXmlDoc As New XmlDocument
        Dim strNamespaceURI As String
        Dim objTextReader As StringReader
        Dim objSerializer As XmlSerializer
        ' With no resolver, external DTDs and entities are not fetched while the text is parsed.
        objXmlDoc.XmlResolver = Nothing
        objXmlDoc.LoadXml(astrXML)
        strNamespaceURI = objXmlDoc.DocumentElement.NamespaceURI
        ' Deserialization reads the original string again rather than the parsed document. An
        ' empty or malformed string has already thrown at LoadXml.
        objTextReader = New StringReader(astrXML)
        objSerializer = New XmlSerializer(atypObjectType, strNamespaceURI)
        Return objSerializer.Deserialize(objTextReader)

    End Function

    ''' <summary>
    ''' Passes no default namespace, unlike the string overload, so a root element in a namespace
    ''' matches only when the target type's own XML attributes declare that namespace.
    ''' </summary>
    Public Shared Function DeSerializeXmlToType(ByVal aobjXmlNode As XmlNode, ByVal atypObjectType As Type) As Object

        Dim objTextReader As New StringReader(aobjXmlNode.OuterXml)
        Dim objSerializer As New XmlSerializer(atypObjectType)
        Return objSerializer.Deserialize(objTextReader)

    End Function

    Public Shared Function DeSerializeXmlToType(ByVal aobjXmlDoc As XmlDocument, ByVal atypObjectType As Type) As Object

        ' Passes the root element to the node overload, so it gets the same namespace handling as
        ' that overload and not the string overload's.
        Return DeSerializeXmlToType(aobjXmlDoc.DocumentElement, atypObjectType)

    End Function

    ''' <summary>
    ''' Arguments are read as prefix, URI pairs. For ("p1", "n1", "p2", "n2") the loop runs with
    ''' index 0 and index 2 and adds both prefixes. With an odd count, such as three arguments, the
    ''' loop reaches index 2 and reads index 3, which throws IndexOutOfRangeException. With no
    ''' arguments UBound is -1, the loop never runs, and the manager holds only its built-in
    ''' prefixes.
    ''' </summary>
    Public Shared Function CreateXmlNamespaceManager(ByVal ParamArray astrNamespaceValue() As String) As XmlNamespaceManager

        Dim objNameTable As New NameTable
        Dim objXMLNamespaceManager As New XmlNamespaceManager(objNameTable)
        Dim intLoopIndex As Integer

        For intLoopIndex = 0 To UBound(astrNamespaceValue) Step 2
            objXMLNamespaceManager.AddNamespace(astrNamespaceValue(intLoopIndex), astrNamespaceValue(intLoopIndex + 1))
        Next intLoopIndex
        Return objXMLNamespaceManager

    End Function

    Public Shared Function FormatXmlSchemaValidationErrorText(ByVal aobjXmlSchemaException As XmlSchemaException) As String

        ' Produces text such as "<message> LineNumber = 3, LinePosition = 7", using the position
        ' that the exception reports in the validated XML.
        Return aobjXmlSchemaException.Message + " LineNumber = " & aobjXmlSchemaException.LineNumber & ", LinePosition = " & aobjXmlSchemaException.LinePosition

    End Function

    ''' <summary>
    ''' Builds the same path as the other name-based methods and passes it to the cached loader.
    ''' Example: subdirectory "Orders" and name "a.xsd" give
    ''' &lt;MSCRUNDIR&gt;\&lt;environment&gt;\Schemas\Orders\a.xsd. Passing Nothing for the
    ''' subdirectory fails on .Length, so use the empty default to leave it out.
    ''' </summary>
    Public Shared Function GetXmlSchema(ByVal astrSchemaName As String, ByRef aobjSchemasLoadedDatesCollection As Collection, ByRef aobjSchemasCollection As Collection, _
                                        Optional ByVal astrSubdirectory As String = "") As XmlSchemaSet

        Dim strFullSchemaPath As String

        If astrSubdirectory.Length > 0 Then
            strFullSchemaPath = Environ("MSCRUNDIR") + "\" + ProgramExecution.GetRuntimeEnvironment() + "\Schemas\" + astrSubdirectory + "\" + astrSchemaName
        Else
            strFullSchemaPath = Environ("MSCRUNDIR") + "\" + ProgramExecution.GetRuntimeEnvironment() + "\Schemas\" + astrSchemaName
        End If
        Return GetXmlSchemaUsingFullPath(strFullSchemaPath, aobjSchemasLoadedDatesCollection, aobjSchemasCollection)

    End Function

    ''' <summary>
    ''' Returns a cached schema set when both Collections are supplied, and loads a new one when the
    ''' path is missing from the cache or the folder's timestamp is newer than the stored load time.
    ''' When both Collections are Nothing, the schema is read from disk on every call.
    ''' </summary>
    Public Shared Function GetXmlSchemaUsingFullPath(ByVal astrFullSchemaPath As String, ByRef aobjSchemasLoadedDatesCollection As Collection, ByRef aobjSchemasCollection As Collection) As XmlSchemaSet

        Dim dtmOldReadDate As Date
        Dim objTimeStampDoc As XmlDocument
        Dim strTimestampFullPath As String
        Dim dtmLastChanged As Date
        Dim objXmlSchemaSet As XmlSchemaSet

        ' And binds tighter than Or, so this condition is true exactly when one Collection is
        ' Nothing and the other is not.
        If aobjSchemasLoadedDatesCollection Is Nothing And Not aobjSchemasCollection Is Nothing Or Not aobjSchemasLoadedDatesCollection Is Nothing And aobjSchemasCollection Is Nothing Then
            Err.Raise(-1, "GetXslTransform", "SchemasLoaded and Schemas collections either both required or both must not be present")
        End If
        Try
            ' A missing key throws, and so does indexing a Collection that is Nothing. Both cases
            ' go to the Catch and load from disk. The stored string is converted back to a Date
            ' here in the current culture.
            dtmOldReadDate = aobjSchemasLoadedDatesCollection(astrFullSchemaPath)
            objXmlSchemaSet = aobjSchemasCollection(astrFullSchemaPath)
        Catch objException As Exception
            ' Uses the private retrying loader, so a missing or unreadable file can hold this call
            ' for about 50 seconds before the exception escapes.
            objXmlSchemaSet = GetXmlSchemaUsingFullPath(astrFullSchemaPath)
            dtmOldReadDate = Now
            Try
                ' Another caller may already have added the same path. Only the exact
                ' duplicate-key message is ignored, and any other ArgumentException is rethrown.
                ' Without caches the schema is only loaded.
                If Not aobjSchemasCollection Is Nothing Then
                    aobjSchemasLoadedDatesCollection.Add(CStr(dtmOldReadDate), astrFullSchemaPath)
                    aobjSchemasCollection.Add(objXmlSchemaSet, astrFullSchemaPath)
                End If
            Catch objArgumentException As ArgumentException
                If objArgumentException.Message <> "Add failed. Duplicate key value supplied." Then
                    Throw objArgumentException
                End If
            End Try
        End Try
        objTimeStampDoc = New XmlDocument
        ' Len - (Len - LastIndexOf) equals LastIndexOf, so Mid keeps every character before the
        ' last backslash. Example: "C:\S\a.xsd" has its last backslash at index 4, which gives
        ' "C:\S". A path with no backslash gives a length of -1, which Mid rejects.
        strTimestampFullPath = Mid(astrFullSchemaPath, 1, Len(astrFullSchemaPath) - (Len(astrFullSchemaPath) - astrFullSchemaPath.LastIndexOf("\")))
        Try
            objTimeStampDoc.Load(strTimestampFullPath & "\timestamp.Xml")
            ' Reads the text of a root element named Changed as a Date. A missing file, a
            ' different root element or text that is not a date all fall to the 1980 default. That
            ' default is older than any stored load time, so none of these cases triggers a
            ' reload.
            dtmLastChanged = objTimeStampDoc.SelectSingleNode("Changed").InnerText
        Catch objException As Exception
            dtmLastChanged = CDate("01/01/1980 00:00")
        End Try
        ' Example: an entry cached at 10:00 and a timestamp of 10:05 cause a reload on the next
        ' call, which stores the new time. Later calls then compare 10:05 with that time and use
        ' the cache. A schema loaded just above has a load time of Now, so it is reloaded at once
        ' only when the timestamp lies in the future.
        If dtmLastChanged > dtmOldReadDate And Not aobjSchemasCollection Is Nothing Then
            ' Schema has been changed since read so remove the existing one and add the new one
            aobjSchemasLoadedDatesCollection.Remove(astrFullSchemaPath)
            aobjSchemasCollection.Remove(astrFullSchemaPath)
            objXmlSchemaSet = GetXmlSchemaUsingFullPath(astrFullSchemaPath)
            dtmOldReadDate = Now
            GC.Collect()
            Try
                aobjSchemasLoadedDatesCollection.Add(CStr(dtmOldReadDate), astrFullSchemaPath)
                aobjSchemasCollection.Add(objXmlSchemaSet, astrFullSchemaPath)
            Catch objArgumentException As ArgumentException
                If objArgumentException.Message <> "Add failed. Duplicate key value supplied." Then
                    Throw objArgumentException
                End If
            End Try
        End If
        objTimeStampDoc = Nothing
        Return objXmlSchemaSet

    End Function

    ''' <summary>
    ''' Has no cache, so every call reads and parses the schema file through the retrying loader.
    ''' </summary>
    Public Shared Function GetXmlSchema(ByVal astrSchemaName As String, Optional ByVal astrSubdirectory As String = "") As XmlSchemaSet

        Dim strFullSchemaPath As String

        If astrSubdirectory.Length > 0 Then
            strFullSchemaPath = Environ("MSCRUNDIR") + "\" + ProgramExecution.GetRuntimeEnvironment() + "\Schemas\" + astrSubdirectory + "\" + astrSchemaName
        Else
            strFullSchemaPath = Environ("MSCRUNDIR") + "\" + ProgramExecution.GetRuntimeEnvironment() + "\Schemas\" + astrSchemaName
        End If
        Return GetXmlSchemaUsingFullPath(strFullSchemaPath)

    End Function

    Public Shared Function GetXmlSchemaUsingFullPath(ByVal astrFullSchemaPath As String) As XmlSchemaSet

        Return GetXmlSchemaUsingFullPath(astrFullSchemaPath, 0)

    End Function


    ''' <summary>
    ''' Each failure logs a warning and waits 10 seconds before the next attempt. Counts 0 to 4
    ''' allow five retries after the first try, so six attempts run in total before the last
    ''' exception is rethrown.
    ''' </summary>
    Private Shared Function GetXmlSchemaUsingFullPath(ByVal astrFullSchemaPath As String, ByVal aintRetryCount As Integer) As XmlSchemaSet

        Dim objXmlSchemaSet As XmlSchemaSet
        Dim objXmlTextReader As XmlTextReader
        Dim objUriResolver As New XmlUrlResolver

        Try
            objXmlTextReader = New XmlTextReader(astrFullSchemaPath)
            objXmlSchemaSet = New XmlSchemaSet()
            ' A Nothing target namespace lets the set take the targetNamespace declared inside the
            ' schema file.
            objXmlSchemaSet.Add(Nothing, objXmlTextReader)
            ' Closing the reader releases the file once the schema set has been built.
            objXmlTextReader.Close()
            Return objXmlSchemaSet
        Catch objException As Exception
            ' The file is released before the next attempt.
            If Not objXmlTextReader Is Nothing Then objXmlTextReader.Close()
            If aintRetryCount < 5 Then
                aintRetryCount += 1
                ProgramExecution.LogApplicationEvent("Error loading schema: " & objException.Message, EventLogEntryType.Warning, "")
                System.Threading.Thread.Sleep(10000)
                Return GetXmlSchemaUsingFullPath(astrFullSchemaPath, aintRetryCount)
            Else
                Throw objException
            End If
        End Try

    End Function

    ''' <summary>
    ''' Loads the schema from disk without a cache on every call, then validates with the overload
    ''' below.
    ''' </summary>
    Public Shared Function ValidateXmlDocument(ByVal aobjXmlDoc As XmlDocument, ByVal astrSchemaName As String, Optional ByVal astrSubdirectory As String = "") As XmlSchemaException

        Dim strFullSchemaPath As String

        If astrSubdirectory.Length > 0 Then
            strFullSchemaPath = Environ("MSCRUNDIR") + "\" + ProgramExecution.GetRuntimeEnvironment() + "\Schemas\" + astrSubdirectory + "\" + astrSchemaName
        Else
            strFullSchemaPath = Environ("MSCRUNDIR") + "\" + ProgramExecution.GetRuntimeEnvironment() + "\Schemas\" + astrSchemaName
        End If
        Return ValidateXmlDocument(aobjXmlDoc, GetXmlSchemaUsingFullPath(strFullSchemaPath))

    End Function

    ''' <summary>
    ''' Validates an Xml Document against a schema supplied as an XmlSchemaSet
    ''' </summary>
    ''' <param name="aobjXmlDoc">The accepting parameter "aobjXmlDoc" is of type <see cref="System.Xml.XmlDocument">XmlDocument</see> </param>
    ''' <param name="aobjXmlSchemaSet">The accepting parameter "aobjXmlSchemaSet" is of type <see cref="System.Xml.Schema.XmlSchemaSet">XmlSchemaSet</see> </param>
    Public Shared Function ValidateXmlDocument(ByVal aobjXmlDoc As XmlDocument, ByVal aobjXmlSchemaSet As XmlSchemaSet) As XmlSchemaException

        Try
            ' Adds to the document's own Schemas collection, so schemas accumulate on that
            ' document across repeated calls.
            aobjXmlDoc.Schemas.Add(aobjXmlSchemaSet)
            ' With no event handler, the first validation error is thrown as an
            ' XmlSchemaException. That exception is returned instead of thrown, and Nothing means
            ' the document is valid. Any other exception type propagates to the caller.
            aobjXmlDoc.Validate(Nothing)
            Return Nothing
        Catch objXmlSchemaException As XmlSchemaException
            Return objXmlSchemaException
        End Try

    End Function

    ''' <summary>
    ''' Transform counterpart of the cached GetXmlSchema: builds the path under \Transforms and
    ''' passes it to the cached loader.
    ''' </summary>
    Public Shared Function GetXslTransform(ByVal astrTransformName As String, ByRef aobjTransformsLoadedDatesCollection As Collection, ByRef aobjTransformsCollection As Collection, _
                                           Optional ByVal astrSubdirectory As String = "") As XslCompiledTransform

        Dim strFullTransformPath As String
        If astrSubdirectory.Length > 0 Then
            strFullTransformPath = Environ("MSCRUNDIR") + "\" + ProgramExecution.GetRuntimeEnvironment() + "\Transforms\" + astrSubdirectory + "\" + astrTransformName
        Else
            strFullTransformPath = Environ("MSCRUNDIR") + "\" + ProgramExecution.GetRuntimeEnvironment() + "\Transforms\" + astrTransformName
        End If
        Return GetXslTransformUsingFullPath(strFullTransformPath, aobjTransformsLoadedDatesCollection, aobjTransformsCollection)

    End Function


    Public Shared Function GetXslTransformUsingFullPath(ByVal astrFullTransformPath As String, ByRef aobjTransformsLoadedDatesCollection As Collection, ByRef aobjTransformsCollection As Collection) As XslCompiledTransform

        Dim dtmOldReadDate As Date
        Dim objTimeStampDoc As XmlDocument
        Dim dtmLastChanged As Date
        Dim strTimestampFullPath As String
        Dim objXslTransform As XslCompiledTransform = Nothing


        If aobjTransformsLoadedDatesCollection Is Nothing And Not aobjTransformsCollection Is Nothing Or Not aobjTransformsLoadedDatesCollection Is Nothing And aobjTransformsCollection Is Nothing Then
            Err.Raise(-1, "GetXslTransform", "TransformsLoaded and Transforms collections either both required or both must not be present")
        End If
        astrFullTransformPath = astrFullTransformPath.Replace("/", "\")

        ' Same folder split as the schema loader: everything before the last backslash is kept,
        ' and timestamp.Xml is read from that folder.
        strTimestampFullPath = Mid(astrFullTransformPath, 1, Len(astrFullTransformPath) - (Len(astrFullTransformPath) - astrFullTransformPath.LastIndexOf("\")))
        objTimeStampDoc = New XmlDocument
        Try
            objTimeStampDoc.Load(strTimestampFullPath & "\timestamp.Xml")
            dtmLastChanged = objTimeStampDoc.SelectSingleNode("Changed").InnerText
        Catch objException As Exception
            dtmLastChanged = CDate("01/01/1980 00:00")
        End Try

        Try
            dtmOldReadDate = aobjTransformsLoadedDatesCollection(astrFullTransformPath)
            ' A reload removes both cache entries first, so a later lookup cannot find the
            ' transform without its date or the date without its transform.
            If dtmLastChanged > dtmOldReadDate Then
                aobjTransformsLoadedDatesCollection.Remove(astrFullTransformPath)
                aobjTransformsCollection.Remove(astrFullTransformPath)
                ' If this load fails, the exception is caught by the outer Catch, which tries a
                ' load again.
                objXslTransform = GetXslTransformUsingFullPath(astrFullTransformPath)
                Try
                    aobjTransformsCollection.Add(objXslTransform, astrFullTransformPath)
                    aobjTransformsLoadedDatesCollection.Add(CStr(Now), astrFullTransformPath)
                Catch objArgumentException As ArgumentException
                    If objArgumentException.Message <> "Add failed. Duplicate key value supplied." Then
                        Throw objArgumentException
                    End If
                End Try

                ' Each reload is logged at Information level with the full path.
                ProgramExecution.LogApplicationEvent("Reloading transform: " + astrFullTransformPath, EventLogEntryType.Information, "")

            Else
                ' The cached entry is returned as is and is not read from disk again.
                objXslTransform = aobjTransformsCollection(astrFullTransformPath)
            End If
        Catch objException As Exception
            objXslTransform = GetXslTransformUsingFullPath(astrFullTransformPath)
            Try
                ' Without caches the transform is only loaded.
                If Not aobjTransformsCollection Is Nothing Then
                    aobjTransformsCollection.Add(objXslTransform, astrFullTransformPath)
                    aobjTransformsLoadedDatesCollection.Add(CStr(Now), astrFullTransformPath)
                End If
            Catch objArgumentException As ArgumentException
                If objArgumentException.Message <> "Add failed. Duplicate key value supplied." Then
                    Throw objArgumentException
                End If
            End Try
        End Try

        Return objXslTransform

    End Function


    Public Shared Function GetXslTransformUsingFullPath(ByVal astrFullTransformPath As String) As XslCompiledTransform

        Return GetXslTransformUsingFullPath(astrFullTransformPath, 0)

    End Function

    ''' <summary>
    ''' Loads and compiles the stylesheet. Failures are retried on the same schedule as the schema
    ''' loader: five retries, each 10 seconds apart with a logged warning.
    ''' </summary>
    Private Shared Function GetXslTransformUsingFullPath(ByVal astrFullTransformPath As String, ByVal aintRetryCount As Integer) As XslCompiledTransform

        Dim objXmlUrlResolver As New XmlUrlResolver
        Dim objXslTransform As New XslCompiledTransform
        Dim objXsltSettings As XsltSettings

        Try

            ' Default credentials let the resolver reach imports, includes and document() targets
            ' with the identity of the running process.
            objXmlUrlResolver.Credentials = System.Net.CredentialCache.DefaultCredentials
            objXsltSettings = New XsltSettings
            ' EnableScript permits embedded script blocks, and EnableDocumentFunction permits the
            ' XSLT document() function. Stylesheets that use either feature fail to load or run
            ' without these settings.
            objXsltSettings.EnableScript = True
            objXsltSettings.EnableDocumentFunction = True
            objXslTransform.Load(astrFullTransformPath, objXsltSettings, objXmlUrlResolver)
            Return objXslTransform
        Catch objException As Exception
            If aintRetryCount < 5 Then
                aintRetryCount += 1
                ProgramExecution.LogApplicationEvent("Error loading transform: " & objException.Message, EventLogEntryType.Warning, "")
                System.Threading.Thread.Sleep(10000)
                Return GetXslTransformUsingFullPath(astrFullTransformPath, aintRetryCount)
            Else
                Throw objException
            End If
        End Try

    End Function

    ''' <summary>
    ''' Loads directly, without the retrying loader and without a cache, so the first failure of
    ''' Load reaches the caller.
    ''' </summary>
    Public Shared Function GetXslTransform(ByVal astrTransformName As String, Optional ByVal astrSubdirectory As String = "") As XslCompiledTransform

        Dim objXmlUrlResolver As New XmlUrlResolver
        Dim objXslTransform As New XslCompiledTransform
        Dim strFullTransformPath As String
        Dim objXsltSettings As XsltSettings

        objXmlUrlResolver.Credentials = System.Net.CredentialCache.DefaultCredentials
        objXsltSettings = New XsltSettings
        objXsltSettings.EnableScript = True
        objXsltSettings.EnableDocumentFunction = True
        If astrSubdirectory.Length > 0 Then
            strFullTransformPath = Environ("MSCRUNDIR") + "\" + ProgramExecution.GetRuntimeEnvironment() + "\Transforms\" + astrSubdirectory + "\" + astrTransformName
        Else
            strFullTransformPath = Environ("MSCRUNDIR") + "\" + ProgramExecution.GetRuntimeEnvironment() + "\Transforms\" + astrTransformName
        End If
        objXslTransform.Load(strFullTransformPath, objXsltSettings, objXmlUrlResolver)
        Return objXslTransform

    End Function

    ''' <summary>
    ''' Loads the transform from disk without a cache on every call, through the retrying loader.
    ''' </summary>
    Public Shared Function TransformXmlDocumentToMemStream(ByVal aobjXmlDoc As XmlDocument, ByVal astrTransformName As String, Optional ByVal astrSubdirectory As String = "") As MemoryStream

        Dim strFullTransformPath As String
        If astrSubdirectory.Length > 0 Then
            strFullTransformPath = Environ("MSCRUNDIR") + "\" + ProgramExecution.GetRuntimeEnvironment() + "\Transforms\" + astrSubdirectory + "\" + astrTransformName
        Else
            strFullTransformPath = Environ("MSCRUNDIR") + "\" + ProgramExecution.GetRuntimeEnvironment() + "\Transforms\" + astrTransformName
        End If
        Return TransformXmlDocumentToMemStream(aobjXmlDoc, GetXslTransformUsingFullPath(strFullTransformPath))

    End Function

    Public Shared Function TransformXmlDocumentToMemStream(ByVal aobjXmlDoc As XmlDocument, ByVal aobjXslTransform As XslCompiledTransform) As MemoryStream

        Return TransformXmlDocumentToMemStream(aobjXmlDoc, aobjXslTransform, 0)

    End Function

    ''' <summary>
    ''' Transforms a copy of the input and returns the output stream rewound to its start. A failed
    ''' attempt waits 5 seconds and retries up to five times, with no log entry, before rethrowing.
    ''' </summary>
    Private Shared Function TransformXmlDocumentToMemStream(ByVal aobjXmlDoc As XmlDocument, ByVal aobjXslTransform As XslCompiledTransform, ByVal aintRetryCount As Integer) As MemoryStream

        Dim objXPathNavigator As System.Xml.XPath.XPathNavigator
        Dim objResultStream As MemoryStream = Nothing
        Dim objXmlDocument As XmlDocument
        Try

            objXmlDocument = New XmlDocument
            objXmlDocument.PreserveWhitespace = False
            ' The copy is parsed with no resolver, so external DTDs and entities are not fetched.
            objXmlDocument.XmlResolver = Nothing
            ' Re-parsing OuterXml with PreserveWhitespace False drops whitespace-only text nodes
            ' from the copy and leaves the caller's document unchanged.
            objXmlDocument.LoadXml(aobjXmlDoc.OuterXml)
            objXPathNavigator = objXmlDocument.CreateNavigator
            objResultStream = New MemoryStream
            ' No argument list is passed, so stylesheets run through this path receive no
            ' parameters, unlike the Type-based path, which sets gEnvPath.
            aobjXslTransform.Transform(objXPathNavigator, Nothing, objResultStream)
            ' The stream is rewound here, so the wrappers can read or load it without setting
            ' Position themselves.
            objResultStream.Seek(0, SeekOrigin.Begin)
            Return objResultStream
        Catch objException As Exception
            If aintRetryCount < 5 Then
                System.Threading.Thread.Sleep(5000)
                Return TransformXmlDocumentToMemStream(aobjXmlDoc, aobjXslTransform, aintRetryCount + 1)

            Else
                Throw objException
            End If
        End Try

    End Function

    ''' <summary>
    ''' Loading the output as an XmlDocument needs well-formed output with a single root element;
    ''' text output or output with several top-level elements makes Load throw.
    ''' </summary>
    Public Shared Function TransformXmlDocument(ByVal aobjXmlMessageDoc As XmlDocument, ByVal astrTransformName As String, Optional ByVal astrSubdirectory As String = "") As XmlDocument
        Dim objTransformedXmlDocument As XmlDocument
        Dim strFullTransformPath As String
        Dim objTransformedStream As MemoryStream

        If astrSubdirectory.Length > 0 Then
            strFullTransformPath = Environ("MSCRUNDIR") + "\" + ProgramExecution.GetRuntimeEnvironment() + "\Transforms\" + astrSubdirectory + "\" + astrTransformName
        Else
            strFullTransformPath = Environ("MSCRUNDIR") + "\" + ProgramExecution.GetRuntimeEnvironment() + "\Transforms\" + astrTransformName
        End If

        objTransformedStream = TransformXmlDocumentToMemStream(aobjXmlMessageDoc, GetXslTransformUsingFullPath(strFullTransformPath))
        objTransformedXmlDocument = New XmlDocument
        objTransformedXmlDocument.Load(objTransformedStream)
        objTransformedStream = Nothing
        Return objTransformedXmlDocument

    End Function

    Public Shared Function TransformXmlDocument(ByVal aobjXmlMessageDoc As XmlDocument, ByVal aobjXslTransform As XslCompiledTransform) As XmlDocument
        Dim objTransformedXmlDocument As XmlDocument
        Dim objTransformedStream As MemoryStream

        objTransformedStream = TransformXmlDocumentToMemStream(aobjXmlMessageDoc, aobjXslTransform)
        objTransformedXmlDocument = New XmlDocument
        objTransformedXmlDocument.Load(objTransformedStream)
        objTransformedStream = Nothing
        Return objTransformedXmlDocument

    End Function

    Public Shared Function TransformXmlDocumentToString(ByVal aobjXmlMessageDoc As XmlDocument, ByVal astrTransformName As String, Optional ByVal astrSubdirectory As String = "") As String
        Dim strTransformedXmlString As String
        Dim objTransformedStream As MemoryStream
        Dim strFullTransformPath As String

        If astrSubdirectory.Length > 0 Then
            strFullTransformPath = Environ("MSCRUNDIR") + "\" + ProgramExecution.GetRuntimeEnvironment() + "\Transforms\" + astrSubdirectory + "\" + astrTransformName
        Else
            strFullTransformPath = Environ("MSCRUNDIR") + "\" + ProgramExecution.GetRuntimeEnvironment() + "\Transforms\" + astrTransformName
        End If

        objTransformedStream = TransformXmlDocumentToMemStream(aobjXmlMessageDoc, GetXslTransformUsingFullPath(strFullTransformPath))
        ' StreamReader honors a byte order mark and otherwise reads the bytes as UTF-8.
        strTransformedXmlString = (New StreamReader(objTransformedStream)).ReadToEnd()
        objTransformedStream = Nothing
        Return strTransformedXmlString

    End Function

    ''' <summary>
    ''' Same as the name-based string overload but takes the full path, so no MSCRUNDIR or runtime
    ''' environment lookup is done.
    ''' </summary>
    Public Shared Function TransformXmlDocumentToStringUsingFullPath(ByVal aobjXmlMessageDoc As XmlDocument, ByVal astrFullTransformPath As String) As String

        Dim strTransformedXmlString As String
        Dim objTransformedStream As MemoryStream
        Dim objXslCompiledTransform As XslCompiledTransform

        objXslCompiledTransform = GetXslTransformUsingFullPath(astrFullTransformPath)
        objTransformedStream = TransformXmlDocumentToMemStream(aobjXmlMessageDoc, objXslCompiledTransform)
        strTransformedXmlString = (New StreamReader(objTransformedStream)).ReadToEnd()
        objTransformedStream = Nothing
        Return strTransformedXmlString

    End Function

    ''' <summary>
    ''' Runs an already loaded transform, such as one returned from a cache, and returns the whole
    ''' output as text.
    ''' </summary>
    Public Shared Function TransformXmlDocumentToString(ByVal aobjXmlMessageDoc As XmlDocument, ByVal aobjXslTransform As XslCompiledTransform) As String

        Dim strTransformedXmlString As String
        Dim objTransformedStream As MemoryStream

        objTransformedStream = TransformXmlDocumentToMemStream(aobjXmlMessageDoc, aobjXslTransform)
        strTransformedXmlString = (New StreamReader(objTransformedStream)).ReadToEnd()
        objTransformedStream = Nothing
        Return strTransformedXmlString

    End Function

    ''' <summary>
    ''' Loads a stylesheet that has been compiled to a class instead of parsing an .xsl file, on
    ''' every call and without retries.
    ''' </summary>
    Public Shared Function TransformXmlDocumentToMemStream(ByVal aobjXmlInputDoc As XmlDocument, ByVal atypTransformCompiledType As Type) As MemoryStream

        Dim objXslCompiledTransform As XslCompiledTransform
        Dim objTransformedStream As MemoryStream
        Dim objParameterList As XsltArgumentList
        Dim objInputDoc As XmlDocument
        objXslCompiledTransform = New XslCompiledTransform
        objTransformedStream = New MemoryStream
        objParameterList = New XsltArgumentList
        ' This is built from FenlevelRunDir, not from the MSCRUNDIR variable used for file paths.
        ' The parameter has no namespace URI.
        objParameterList.AddParam("gEnvPath", "", Environ("FenlevelRunDir") & "\" + ProgramExecution.GetRuntimeEnvironment())
        objInputDoc = New XmlDocument
        objInputDoc.PreserveWhitespace = False
        objInputDoc.XmlResolver = Nothing
        objInputDoc.LoadXml(aobjXmlInputDoc.OuterXml)
        objXslCompiledTransform.Load(atypTransformCompiledType)
        ' The input copy made above is transformed, so the caller's document keeps its whitespace
        ' nodes.
        objXslCompiledTransform.Transform(objInputDoc, objParameterList, objTransformedStream)
        ' Unlike the private overload, this stream is returned positioned at its end, so a caller
        ' must set Position to 0 before reading it, as the two wrappers below do.
        Return objTransformedStream

    End Function

    Public Shared Function TransformXmlDocumentToString(ByVal aobjXmlInputDoc As XmlDocument, ByVal atypTransformCompiledType As Type) As String
        Dim objTransformedStream As New MemoryStream
        objTransformedStream = TransformXmlDocumentToMemStream(aobjXmlInputDoc, atypTransformCompiledType)
        ' Rewinding is required here because the Type-based overload leaves the stream at its end.
        objTransformedStream.Position = 0
        Dim strTransformedMessage = (New StreamReader(objTransformedStream)).ReadToEnd()
        objTransformedStream = Nothing
        Return strTransformedMessage

    End Function

    Public Shared Function TransformXmlDocument(ByVal aobjXmlInputDoc As XmlDocument, ByVal atypTransformCompiledType As Type) As XmlDocument
        Dim objTransformedStream As New MemoryStream
        Dim objTransformedXmlDocument As XmlDocument

        objTransformedStream = TransformXmlDocumentToMemStream(aobjXmlInputDoc, atypTransformCompiledType)
        objTransformedXmlDocument = New XmlDocument
        ' Without this rewind, Load would find no content and throw.
        objTransformedStream.Position = 0
        objTransformedXmlDocument.Load(objTransformedStream)
        objTransformedStream = Nothing
        Return objTransformedXmlDocument

    End Function


End Class
