Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.ServiceModel
Imports System.IO

''' <summary>
''' Wraps a remote service behind static calls for message-warehouse lookups, SQL execution, file
''' and folder work, and directory account lookup. Almost every method follows the same path: read
''' the service host from the environment's Environment.Xml, fill a request message, serialize it to
''' XML, encrypt it with KEY, send it through ProcessMessage, then decrypt and deserialize the reply
''' into an XmlDocument, string, Boolean or Account. Each call builds, uses and closes its own
''' client, so the only state the methods share is the KEY constant. GetDirectoryListing and
''' DeleteFile are the exceptions: they work on the file system directly and make no service call.
''' </summary>
Public Class InternalResource
    ''' <summary>
    ''' Every method that encrypts a request or decrypts a reply passes this same value to both
    ''' EncryptText and DecryptText. Changing it therefore changes both directions of every call in
    ''' this class at once.
    ''' </summary>
    Private Const KEY As String = "KEY_HERE"

    ''' <summary>
    ''' Message-warehouse lookups. Each one returns the reply's ResponseXml as a standalone
    ''' XmlDocument, or Nothing when the service sends no ResponseXml.
    ''' </summary>
    Public Class MessageWarehouse
        ''' <summary>
        ''' Asks the service for one queue's properties by name and properties ID.
        ''' ablnIncludeKeyFields is passed through unchanged and is not read locally. The database,
        ''' server and credentials go inside the encrypted request body, not as WCF client
        ''' credentials.
        ''' </summary>
        Public Shared Function GetQueueProperties(ByVal astrQueueName As String, ByVal astrQueuePropertiesID As String, ByVal ablnIncludeKeyFields As Boolean, ByVal astrDatabase As String, ByVal astrServer As String,
                                              ByVal astrUserID As String, ByVal astrPassword As String) As System.Xml.XmlDocument
            ' This document only holds Environment.Xml so the service address can be read from it.
            ' It is never returned.
            Dim lobjXmlDocument As New System.Xml.XmlDocument
            Dim lobjGetQueuePropertiesRequestMessage As New InternalResourceSr.GetMessageWarehouseQueuePropertiesRequestMessage
            Dim lobjXmlResponseMessage As InternalResourceSr.XmlResponseMessage
            Dim lstrEncryptedInputString As String
            Dim lstrDecryptedInputString As String
            Dim lobjReturnXmlDocument As System.Xml.XmlDocument

            ' The path is built fresh on every call, so an edit to the file takes effect on the
            ' next call. For example, with FENLEVELRunDir set to D:\Run and GetRuntimeEnvironment
            ' returning Test, it loads D:\Run\Test\ConfigFiles\Environment.Xml. A missing variable
            ' or file makes Load throw before any request is built.
            lobjXmlDocument.Load(Environ("FENLEVELRunDir") & "\" & ProgramExecution.GetRuntimeEnvironment() & "\ConfigFiles\Environment.Xml")

            lobjGetQueuePropertiesRequestMessage.IncludeKeyFields = ablnIncludeKeyFields
            lobjGetQueuePropertiesRequestMessage.QueueName = astrQueueName
            lobjGetQueuePropertiesRequestMessage.QueuePropertiesID = astrQueuePropertiesID
            lobjGetQueuePropertiesRequestMessage.UserID = astrUserID
            lobjGetQueuePropertiesRequestMessage.Password = astrPassword
            lobjGetQueuePropertiesRequestMessage.Database = astrDatabase
            lobjGetQueuePropertiesRequestMessage.Server = astrServer

            Dim lobjBasicHttpBinding As New BasicHttpBinding
            ' 2147483647 is Int32.MaxValue, the largest value this property takes. Without it, a
            ' reply larger than WCF's default of 65536 bytes would be rejected.
            lobjBasicHttpBinding.MaxReceivedMessageSize = 2147483647

            Dim lobjEndpointAddress As New EndpointAddress("http://" & lobjXmlDocument.DocumentElement.SelectSingleNode("MNIBWebServiceAddress").InnerText() & "/InternalResourceV4/InternalResourceService.svc")
            Dim lobjInternalResourceServiceClient As InternalResourceSr.InternalResourceServiceClient = New InternalResourceSr.InternalResourceServiceClient(lobjBasicHttpBinding, lobjEndpointAddress)

            ' TimeSpan(0, 5, 0) is 0 hours, 5 minutes and 0 seconds. A call that gets no reply
            ' within five minutes fails with a timeout instead of blocking.
            lobjInternalResourceServiceClient.InnerChannel.OperationTimeout = New TimeSpan(0, 5, 0)

            ' The request must be serialized before it is encrypted, because ProcessMessage takes
            ' a single string. The variable holds plain XML until the next line replaces it with
            ' ciphertext.
            lstrEncryptedInputString = Xml.SerializeObject(lobjGetQueuePropertiesRequestMessage).OuterXml
            lstrEncryptedInputString = Security.EncryptText(lstrEncryptedInputString, KEY)
            Dim lstrResults As String = lobjInternalResourceServiceClient.ProcessMessage(lstrEncryptedInputString)
            ' The channel is closed as soon as the reply string arrives. Decryption and parsing
            ' below need only that string.
            lobjInternalResourceServiceClient.Close()
            lstrDecryptedInputString = Security.DecryptText(lstrResults, KEY)

            ' The decrypted text must describe an XmlResponseMessage. If it describes another
            ' type, DirectCast throws InvalidCastException.
            lobjXmlResponseMessage = DirectCast(Xml.DeSerializeXmlToType(lstrDecryptedInputString, GetType(InternalResourceSr.XmlResponseMessage)), InternalResourceSr.XmlResponseMessage)
            ' A reply without ResponseXml is passed to the caller as Nothing rather than as an
            ' empty document, so callers must test for Nothing.
            If lobjXmlResponseMessage.ResponseXml Is Nothing Then
                Return Nothing
            Else
                lobjReturnXmlDocument = New System.Xml.XmlDocument
                ' ImportNode with True deep-copies the node and all its descendants into the new
                ' document. This is needed because XmlDocument refuses to append a node that
                ' belongs to a different document.
                lobjReturnXmlDocument.AppendChild(lobjReturnXmlDocument.ImportNode(lobjXmlResponseMessage.ResponseXml, True))
                Return lobjReturnXmlDocument
            End If
        End Function

        ''' <summary>
        ''' Fetches a single edit result by its ID. It uses the same config, encryption, call and
        ''' reply handling as GetQueueProperties.
        ''' </summary>
        Public Shared Function GetEditResult(ByVal astrEditResultID As String, ByVal astrDatabase As String, ByVal astrServer As String,
                                            ByVal astrUserID As String, ByVal astrPassword As String) As System.Xml.XmlDocument
            Dim lobjXmlDocument As New System.Xml.XmlDocument
            Dim lobjGetEditResultRequestMessage As New InternalResourceSr.GetMessageWarehouseEditResultRequestMessage
            Dim lobjXmlResponseMessage As InternalResourceSr.XmlResponseMessage
            Dim lstrEncryptedInputString As String
            Dim lstrDecryptedInputString As String
            Dim lobjReturnXmlDocument As System.Xml.XmlDocument

            lobjXmlDocument.Load(Environ("FENLEVELRunDir") & "\" & ProgramExecution.GetRuntimeEnvironment() & "\ConfigFiles\Environment.Xml")

            lobjGetEditResultRequestMessage.EditResultID = astrEditResultID
            lobjGetEditResultRequestMessage.UserID = astrUserID
            lobjGetEditResultRequestMessage.Password = astrPassword
            lobjGetEditResultRequestMessage.Database = astrDatabase
            lobjGetEditResultRequestMessage.Server = astrServer

            Dim lobjBasicHttpBinding As New BasicHttpBinding
            lobjBasicHttpBinding.MaxReceivedMessageSize = 2147483647

            Dim lobjEndpointAddress As New EndpointAddress("http://" & lobjXmlDocument.DocumentElement.SelectSingleNode("MNIBWebServiceAddress").InnerText() & "/InternalResourceV4/InternalResourceService.svc")
            Dim lobjInternalResourceServiceClient As InternalResourceSr.InternalResourceServiceClient = New InternalResourceSr.InternalResourceServiceClient(lobjBasicHttpBinding, lobjEndpointAddress)

            lobjInternalResourceServiceClient.InnerChannel.OperationTimeout = New TimeSpan(0, 5, 0)

            lstrEncryptedInputString = Xml.SerializeObject(lobjGetEditResultRequestMessage).OuterXml
            lstrEncryptedInputString = Security.EncryptText(lstrEncryptedInputString, KEY)
            Dim lstrResults As String = lobjInternalResourceServiceClient.ProcessMessage(lstrEncryptedInputString)
            lobjInternalResourceServiceClient.Close()
            lstrDecryptedInputString = Security.DecryptText(lstrResults, KEY)

            lobjXmlResponseMessage = DirectCast(Xml.DeSerializeXmlToType(lstrDecryptedInputString, GetType(InternalResourceSr.XmlResponseMessage)), InternalResourceSr.XmlResponseMessage)
            If lobjXmlResponseMessage.ResponseXml Is Nothing Then
                Return Nothing
            Else
                lobjReturnXmlDocument = New System.Xml.XmlDocument
                lobjReturnXmlDocument.AppendChild(lobjReturnXmlDocument.ImportNode(lobjXmlResponseMessage.ResponseXml, True))
                Return lobjReturnXmlDocument
            End If
        End Function

        ''' <summary>
        ''' Fetches edit results filtered by message, integration and item identification.
        ''' ablnOutstandingOnly is forwarded as the OutstandingOnly flag. The service applies the
        ''' filters; this method adds none of its own.
        ''' </summary>
        Public Shared Function GetEditResults(ByVal astrMessageIdentification As String, ByVal astrIntegration As String, ByVal astrItemIdentification As String, ByVal ablnOutstandingOnly As Boolean, ByVal astrDatabase As String, ByVal astrServer As String,
                                            ByVal astrUserID As String, ByVal astrPassword As String) As System.Xml.XmlDocument
            Dim lobjXmlDocument As New System.Xml.XmlDocument
            Dim lobjGetEditResultsRequestMessage As New InternalResourceSr.GetMessageWarehouseEditResultsRequestMessage
            Dim lobjXmlResponseMessage As InternalResourceSr.XmlResponseMessage
            Dim lstrEncryptedInputString As String
            Dim lstrDecryptedInputString As String
            Dim lobjReturnXmlDocument As System.Xml.XmlDocument

            lobjXmlDocument.Load(Environ("FENLEVELRunDir") & "\" & ProgramExecution.GetRuntimeEnvironment() & "\ConfigFiles\Environment.Xml")

            lobjGetEditResultsRequestMessage.Integration = astrIntegration
            lobjGetEditResultsRequestMessage.MessageIdentification = astrMessageIdentification
            lobjGetEditResultsRequestMessage.ItemIdentification = astrItemIdentification
            lobjGetEditResultsRequestMessage.OutstandingOnly = ablnOutstandingOnly
            lobjGetEditResultsRequestMessage.UserID = astrUserID
            lobjGetEditResultsRequestMessage.Password = astrPassword
            lobjGetEditResultsRequestMessage.Database = astrDatabase
            lobjGetEditResultsRequestMessage.Server = astrServer

            Dim lobjBasicHttpBinding As New BasicHttpBinding
            lobjBasicHttpBinding.MaxReceivedMessageSize = 2147483647

            Dim lobjEndpointAddress As New EndpointAddress("http://" & lobjXmlDocument.DocumentElement.SelectSingleNode("MNIBWebServiceAddress").InnerText() & "/InternalResourceV4/InternalResourceService.svc")
            Dim lobjInternalResourceServiceClient As InternalResourceSr.InternalResourceServiceClient = New InternalResourceSr.InternalResourceServiceClient(lobjBasicHttpBinding, lobjEndpointAddress)

            lobjInternalResourceServiceClient.InnerChannel.OperationTimeout = New TimeSpan(0, 5, 0)

            lstrEncryptedInputString = Xml.SerializeObject(lobjGetEditResultsRequestMessage).OuterXml
            lstrEncryptedInputString = Security.EncryptText(lstrEncryptedInputString, KEY)
            Dim lstrResults As String = lobjInternalResourceServiceClient.ProcessMessage(lstrEncryptedInputString)
            lobjInternalResourceServiceClient.Close()
            lstrDecryptedInputString = Security.DecryptText(lstrResults, KEY)

            lobjXmlResponseMessage = DirectCast(Xml.DeSerializeXmlToType(lstrDecryptedInputString, GetType(InternalResourceSr.XmlResponseMessage)), InternalResourceSr.XmlResponseMessage)
            If lobjXmlResponseMessage.ResponseXml Is Nothing Then
                Return Nothing
            Else
                lobjReturnXmlDocument = New System.Xml.XmlDocument
                lobjReturnXmlDocument.AppendChild(lobjReturnXmlDocument.ImportNode(lobjXmlResponseMessage.ResponseXml, True))
                Return lobjReturnXmlDocument
            End If
        End Function
    End Class

    ''' <summary>
    ''' SQL execution is done on the remote side. Each method sends the statement text plus an
    ''' optional string parameter array, and returns a string or an XML result.
    ''' </summary>
    Public Class Database
        ''' <summary>
        ''' Returns the service's single string Value for the statement. When astrParmArray is
        ''' omitted, Nothing is sent as ParametersArray. How parameters bind to the SQL is decided
        ''' by the service.
        ''' </summary>
        Public Shared Function ExecuteScalar(ByVal astrSql As String, ByVal astrDatabase As String, ByVal astrServer As String,
                                            ByVal astrUserID As String, ByVal astrPassword As String, Optional ByVal astrParmArray() As String = Nothing) As String
            Dim lobjXmlDocument As New System.Xml.XmlDocument
            Dim lobjExecuteSqlScalarRequestMessage As New InternalResourceSr.ExecuteSqlScalarRequestMessage
            Dim lobjStringResponseMessage As InternalResourceSr.StringResponseMessage
            Dim lstrEncryptedInputString As String
            Dim lstrDecryptedInputString As String

            lobjXmlDocument.Load(Environ("FENLEVELRunDir") & "\" & ProgramExecution.GetRuntimeEnvironment() & "\ConfigFiles\Environment.Xml")

            lobjExecuteSqlScalarRequestMessage.SqlStatement = astrSql
            lobjExecuteSqlScalarRequestMessage.ParametersArray = astrParmArray

            lobjExecuteSqlScalarRequestMessage.UserID = astrUserID
            lobjExecuteSqlScalarRequestMessage.Password = astrPassword
            lobjExecuteSqlScalarRequestMessage.Database = astrDatabase
            lobjExecuteSqlScalarRequestMessage.Server = astrServer

            Dim lobjBasicHttpBinding As New BasicHttpBinding
            lobjBasicHttpBinding.MaxReceivedMessageSize = 2147483647
            ' Int32.MaxValue is the same number as the 2147483647 above. This keeps the buffer
            ' limit in line with the received-message limit, so a large scalar reply is not cut
            ' off by the smaller buffer cap.
            lobjBasicHttpBinding.MaxBufferSize = Int32.MaxValue
            ' XmlDictionaryReaderQuotas.Max lifts the reader limits on string length, array
            ' length, depth and name-table size. Without it, a long string in the reply could
            ' exceed the default quotas even though the message size is allowed.
            lobjBasicHttpBinding.ReaderQuotas = System.Xml.XmlDictionaryReaderQuotas.Max

            Dim lobjEndpointAddress As New EndpointAddress("http://" & lobjXmlDocument.DocumentElement.SelectSingleNode("MNIBWebServiceAddress").InnerText() & "/InternalResourceV4/InternalResourceService.svc")
            Dim lobjInternalResourceServiceClient As InternalResourceSr.InternalResourceServiceClient = New InternalResourceSr.InternalResourceServiceClient(lobjBasicHttpBinding, lobjEndpointAddress)

            lobjInternalResourceServiceClient.InnerChannel.OperationTimeout = New TimeSpan(0, 5, 0)

            lstrEncryptedInputString = Xml.SerializeObject(lobjExecuteSqlScalarRequestMessage).OuterXml
            lstrEncryptedInputString = Security.EncryptText(lstrEncryptedInputString, KEY)
            Dim lstrResults As String = lobjInternalResourceServiceClient.ProcessMessage(lstrEncryptedInputString)
            lobjInternalResourceServiceClient.Close()
            lstrDecryptedInputString = Security.DecryptText(lstrResults, KEY)

            lobjStringResponseMessage = DirectCast(Xml.DeSerializeXmlToType(lstrDecryptedInputString, GetType(InternalResourceSr.StringResponseMessage)), InternalResourceSr.StringResponseMessage)

            ' Assigning to the function name sets the return value. A reply whose Value is Nothing
            ' returns Nothing.
            ExecuteScalar = lobjStringResponseMessage.Value
        End Function

        ''' <summary>
        ''' Runs a query and returns its XML. When ablnIsSqlXML is False, the plain SELECT is first
        ''' wrapped so that SQL Server itself produces the XML. When it is True, the statement must
        ''' already produce XML.
        ''' </summary>
        Public Shared Function ExecuteQuery(ByVal astrSql As String, ByVal astrDatabase As String, ByVal astrServer As String,
                                            ByVal astrUserID As String, ByVal astrPassword As String, ByVal ablnIsSqlXML As Boolean, Optional ByVal astrParmArray() As String = Nothing) As System.Xml.XmlDocument
            Dim lobjXmlDocument As New System.Xml.XmlDocument
            Dim lobjExecuteSqlQueryRequestMessage As New InternalResourceSr.ExecuteSqlQueryRequestMessage
            Dim lobjXmlResponseMessage As InternalResourceSr.XmlResponseMessage
            Dim lstrEncryptedInputString As String
            Dim lobjReturnXmlDocument As System.Xml.XmlDocument

            lobjXmlDocument.Load(Environ("FENLEVELRunDir") & "\" & ProgramExecution.GetRuntimeEnvironment() & "\ConfigFiles\Environment.Xml")

            ' For example, SELECT Id FROM T becomes SELECT (SELECT Id FROM T FOR XML
            ' PATH('Result'), TYPE) FOR XML Path('Results'). Each row becomes a Result element,
            ' and all of them sit under one Results root. The text is concatenated verbatim, so
            ' the statement must not already end in its own FOR XML clause or a semicolon.
            If ablnIsSqlXML = False Then
                astrSql = "SELECT (" & astrSql & " FOR XML PATH('Result'), TYPE) FOR XML Path('Results')"
            End If

            lobjExecuteSqlQueryRequestMessage.SqlXmlStatement = astrSql
            lobjExecuteSqlQueryRequestMessage.ParametersArray = astrParmArray

            lobjExecuteSqlQueryRequestMessage.UserID = astrUserID
            lobjExecuteSqlQueryRequestMessage.Password = astrPassword
            lobjExecuteSqlQueryRequestMessage.Database = astrDatabase
            lobjExecuteSqlQueryRequestMessage.Server = astrServer

            Dim lobjBasicHttpBinding As New BasicHttpBinding
            lobjBasicHttpBinding.MaxReceivedMessageSize = 2147483647
            lobjBasicHttpBinding.ReaderQuotas = System.Xml.XmlDictionaryReaderQuotas.Max
            ' Raises the pool limit to match the 2147483647-byte message limit, so buffers for
            ' large query results can be pooled.
            lobjBasicHttpBinding.MaxBufferPoolSize = 2147483647
            Dim lobjEndpointAddress As New EndpointAddress("http://" & lobjXmlDocument.DocumentElement.SelectSingleNode("MNIBWebServiceAddress").InnerText() & "/InternalResourceV4/InternalResourceService.svc")
            Dim lobjInternalResourceServiceClient As InternalResourceSr.InternalResourceServiceClient = New InternalResourceSr.InternalResourceServiceClient(lobjBasicHttpBinding, lobjEndpointAddress)
            lobjInternalResourceServiceClient.InnerChannel.OperationTimeout = New TimeSpan(0, 5, 0)

            lstrEncryptedInputString = Xml.SerializeObject(lobjExecuteSqlQueryRequestMessage).OuterXml
            lstrEncryptedInputString = Security.EncryptText(lstrEncryptedInputString, KEY)

            ' ProcessMessage, DecryptText and deserialization all run inside this one expression,
            ' before the Close on the next line. The order of result handling is otherwise the
            ' same as in the other XML methods.
            lobjXmlResponseMessage = DirectCast(Xml.DeSerializeXmlToType(Security.DecryptText(lobjInternalResourceServiceClient.ProcessMessage(lstrEncryptedInputString), KEY), GetType(InternalResourceSr.XmlResponseMessage)), InternalResourceSr.XmlResponseMessage)
            lobjInternalResourceServiceClient.Close()
            If lobjXmlResponseMessage.ResponseXml Is Nothing Then
                Return Nothing
            Else
                lobjReturnXmlDocument = New System.Xml.XmlDocument
                lobjReturnXmlDocument.AppendChild(lobjReturnXmlDocument.ImportNode(lobjXmlResponseMessage.ResponseXml, True))
                Return lobjReturnXmlDocument
            End If
        End Function

        ''' <summary>
        ''' Sends a complete execute statement plus optional parameters and returns the reply's XML.
        ''' The statement is sent as given, with no wrapping like the one ExecuteQuery applies.
        ''' </summary>
        Public Shared Function ExecuteStoredProcedure(ByVal astrExecuteStatement As String, ByVal astrDatabase As String, ByVal astrServer As String,
                                            ByVal astrUserID As String, ByVal astrPassword As String, Optional ByVal astrParmArray() As String = Nothing) As System.Xml.XmlDocument
            Dim lobjXmlDocument As New System.Xml.XmlDocument
            Dim lobjExecuteSqlStoredProcedureRequestMessage As New InternalResourceSr.ExecuteSqlStoredProcedureRequestMessage
            Dim lobjXmlResponseMessage As InternalResourceSr.XmlResponseMessage
            Dim lstrEncryptedInputString As String
            Dim lstrDecryptedInputString As String
            Dim lobjReturnXmlDocument As System.Xml.XmlDocument

            lobjXmlDocument.Load(Environ("FENLEVELRunDir") & "\" & ProgramExecution.GetRuntimeEnvironment() & "\ConfigFiles\Environment.Xml")

            lobjExecuteSqlStoredProcedureRequestMessage.ExecuteStatement = astrExecuteStatement
            lobjExecuteSqlStoredProcedureRequestMessage.ParametersArray = astrParmArray

            lobjExecuteSqlStoredProcedureRequestMessage.UserID = astrUserID
            lobjExecuteSqlStoredProcedureRequestMessage.Password = astrPassword
            lobjExecuteSqlStoredProcedureRequestMessage.Database = astrDatabase
            lobjExecuteSqlStoredProcedureRequestMessage.Server = astrServer

            Dim lobjBasicHttpBinding As New BasicHttpBinding
            lobjBasicHttpBinding.MaxReceivedMessageSize = 2147483647
            lobjBasicHttpBinding.ReaderQuotas = System.Xml.XmlDictionaryReaderQuotas.Max
            Dim lobjEndpointAddress As New EndpointAddress("http://" & lobjXmlDocument.DocumentElement.SelectSingleNode("MNIBWebServiceAddress").InnerText() & "/InternalResourceV4/InternalResourceService.svc")
            Dim lobjInternalResourceServiceClient As InternalResourceSr.InternalResourceServiceClient = New InternalResourceSr.InternalResourceServiceClient(lobjBasicHttpBinding, lobjEndpointAddress)
            lobjInternalResourceServiceClient.InnerChannel.OperationTimeout = New TimeSpan(0, 5, 0)

            lstrEncryptedInputString = Xml.SerializeObject(lobjExecuteSqlStoredProcedureRequestMessage).OuterXml
            lstrEncryptedInputString = Security.EncryptText(lstrEncryptedInputString, KEY)
            Dim lstrResults As String = lobjInternalResourceServiceClient.ProcessMessage(lstrEncryptedInputString)
            lobjInternalResourceServiceClient.Close()
            lstrDecryptedInputString = Security.DecryptText(lstrResults, KEY)

            lobjXmlResponseMessage = DirectCast(Xml.DeSerializeXmlToType(lstrDecryptedInputString, GetType(InternalResourceSr.XmlResponseMessage)), InternalResourceSr.XmlResponseMessage)

            If lobjXmlResponseMessage.ResponseXml Is Nothing Then
                Return Nothing
            Else
                lobjReturnXmlDocument = New System.Xml.XmlDocument
                lobjReturnXmlDocument.AppendChild(lobjReturnXmlDocument.ImportNode(lobjXmlResponseMessage.ResponseXml, True))
            End If
            ' When ResponseXml is present, this returns the document built above. The Nothing case
            ' has already returned in the If branch.
            Return lobjReturnXmlDocument

        End Function
    End Class

    ''' <summary>
    ''' File and folder operations named by paths. Most go through the service with the caller's
    ''' user ID and password. GetDirectoryListing and DeleteFile act directly from the calling
    ''' process.
    ''' </summary>
    Public Class FileSystem
        ''' <summary>
        ''' Returns the service's string Value for the file at astrUncFilePath, unchanged. Only
        ''' credentials and the path are sent; no database or server fields are set.
        ''' </summary>
        Public Shared Function GetFile(ByVal astrUncFilePath As String, ByVal astrUserID As String, ByVal astrPassword As String) As String
            Dim lobjXmlDocument As New System.Xml.XmlDocument
            Dim lobjGetFileRequestMessage As New InternalResourceSr.GetFileRequestMessage
            Dim lobjStringResponseMessage As InternalResourceSr.StringResponseMessage
            Dim lstrEncryptedInputString As String
            Dim lstrDecryptedInputString As String

            lobjXmlDocument.Load(Environ("FENLEVELRunDir") & "\" & ProgramExecution.GetRuntimeEnvironment() & "\ConfigFiles\Environment.Xml")

            lobjGetFileRequestMessage.FileName = astrUncFilePath

            lobjGetFileRequestMessage.UserID = astrUserID
            lobjGetFileRequestMessage.Password = astrPassword

            Dim lobjBasicHttpBinding As New BasicHttpBinding
            lobjBasicHttpBinding.MaxReceivedMessageSize = 2147483647
            Dim lobjEndpointAddress As New EndpointAddress("http://" & lobjXmlDocument.DocumentElement.SelectSingleNode("MNIBWebServiceAddress").InnerText() & "/InternalResourceV4/InternalResourceService.svc")
            Dim lobjInternalResourceServiceClient As InternalResourceSr.InternalResourceServiceClient = New InternalResourceSr.InternalResourceServiceClient(lobjBasicHttpBinding, lobjEndpointAddress)
            lobjInternalResourceServiceClient.InnerChannel.OperationTimeout = New TimeSpan(0, 5, 0)

            lstrEncryptedInputString = Xml.SerializeObject(lobjGetFileRequestMessage).OuterXml
            lstrEncryptedInputString = Security.EncryptText(lstrEncryptedInputString, KEY)
            Dim lstrResults As String = lobjInternalResourceServiceClient.ProcessMessage(lstrEncryptedInputString)
            lobjInternalResourceServiceClient.Close()
            lstrDecryptedInputString = Security.DecryptText(lstrResults, KEY)
            lobjStringResponseMessage = DirectCast(Xml.DeSerializeXmlToType(lstrDecryptedInputString, GetType(InternalResourceSr.StringResponseMessage)), InternalResourceSr.StringResponseMessage)
            Return lobjStringResponseMessage.Value
        End Function

        ''' <summary>
        ''' Uploads an already-encoded file string to astrUncFilePath. The reply from ProcessMessage
        ''' is ignored and never decrypted, so a call that returns without an exception is the only
        ''' sign of success this method gives.
        ''' </summary>
        Public Shared Sub PutFile(ByVal astrBinaryEncodedFileString As String, ByVal astrUncFilePath As String, ByVal astrUserID As String, ByVal astrPassword As String)
            Dim lobjXmlDocument As New System.Xml.XmlDocument
            Dim lobjPutFileRequestMessage As New InternalResourceSr.PutFileRequestMessage
            Dim lstrEncryptedInputString As String

            lobjXmlDocument.Load(Environ("FENLEVELRunDir") & "\" & ProgramExecution.GetRuntimeEnvironment() & "\ConfigFiles\Environment.Xml")

            lobjPutFileRequestMessage.FileName = astrUncFilePath
            ' The string is stored exactly as passed. The stream overload below builds it with
            ' Convert.ToBase64String.
            lobjPutFileRequestMessage.FileBinaryEncodedString = astrBinaryEncodedFileString

            lobjPutFileRequestMessage.UserID = astrUserID
            lobjPutFileRequestMessage.Password = astrPassword

            Dim lobjBasicHttpBinding As New BasicHttpBinding
            lobjBasicHttpBinding.MaxReceivedMessageSize = 2147483647
            Dim lobjEndpointAddress As New EndpointAddress("http://" & lobjXmlDocument.DocumentElement.SelectSingleNode("MNIBWebServiceAddress").InnerText() & "/InternalResourceV4/InternalResourceService.svc")
            Dim lobjInternalResourceServiceClient As InternalResourceSr.InternalResourceServiceClient = New InternalResourceSr.InternalResourceServiceClient(lobjBasicHttpBinding, lobjEndpointAddress)
            lobjInternalResourceServiceClient.InnerChannel.OperationTimeout = New TimeSpan(0, 5, 0)

            lstrEncryptedInputString = Xml.SerializeObject(lobjPutFileRequestMessage).OuterXml
            lstrEncryptedInputString = Security.EncryptText(lstrEncryptedInputString, KEY)

            lobjInternalResourceServiceClient.ProcessMessage(lstrEncryptedInputString)
            lobjInternalResourceServiceClient.Close()
        End Sub

        ''' <summary>
        ''' Sends a MemoryStream's full content by turning it into Base64 and delegating to the
        ''' string overload, so transport and credential handling live in one place.
        ''' </summary>
        Public Shared Sub PutFile(ByVal aobjFileMemoryStream As MemoryStream, ByVal astrUncFilePath As String, ByVal astrUserID As String, ByVal astrPassword As String)

            Dim lobjFileMemoryBinaryReader As New BinaryReader(aobjFileMemoryStream)
            ' The array is sized to the stream length. A 3-byte stream gives indices 0 to 2. An
            ' empty stream gives an upper bound of -1, an empty array, and an empty Base64 string.
            ' CInt throws for streams longer than Int32.MaxValue bytes.
            Dim lbytFileBytes(CInt(aobjFileMemoryStream.Length) - 1) As Byte
            ' The whole stream is sent, wherever the caller left its position.
            aobjFileMemoryStream.Position = 0
            lobjFileMemoryBinaryReader.Read(lbytFileBytes, 0, CInt(aobjFileMemoryStream.Length))

            ' Base64 turns every 3 bytes into 4 characters, so a 3-byte file becomes a 4-character
            ' string and a 300-byte file a 400-character one.
            PutFile(Convert.ToBase64String(lbytFileBytes), astrUncFilePath, astrUserID, astrPassword)

        End Sub

        ''' <summary>
        ''' Lists files under a UNC directory, optionally including subdirectories and filtered by
        ''' file prefix, extension, folder prefix and a name substring. The list is filled by
        ''' mFunctionsAndConstants.DoDir rather than by the service. The empty-string defaults are
        ''' forwarded unchanged.
        ''' </summary>
        Public Shared Function GetDirectoryListing(ByVal aobjUri As Uri, Optional ByVal ablnProcessSubdirectories As Boolean = False, Optional ByVal astrFilePrefix As String = "",
                                                   Optional ByVal astrFileExtension As String = "", Optional ByVal astrFolderPrefix As String = "", Optional ByVal astrFileNameContains As String = "") As List(Of FileInfo)
            Dim lstrPath As String
            Dim lobjListOfFiles As New List(Of FileInfo)

            ' OriginalString keeps the text exactly as the Uri was created, so a Uri built from
            ' \\server\share still starts with two backslashes here.
            lstrPath = aobjUri.OriginalString


            If Mid(lstrPath, 1, 2) <> "\\" Then
                Throw New Exception("Path must be UNC - \\server\dir\dir")
            End If

            ' The check runs locally under the calling process's identity, not through the
            ' service.
            If Not Directory.Exists(lstrPath) Then
                Throw New Exception("Unknown Directory")
            End If

            ' lobjListOfFiles is passed in and filled by DoDir. The empty string is the argument
            ' between the subdirectory flag and the file prefix, and it is always empty from this
            ' method.
            mFunctionsAndConstants.DoDir(lstrPath, ablnProcessSubdirectories, "", astrFilePrefix, astrFileExtension, astrFolderPrefix, lobjListOfFiles, astrFileNameContains)

            Return lobjListOfFiles

        End Function

        ''' <summary>
        ''' Asks the service whether a file exists at astrPath and returns the reply's BooleanValue
        ''' unchanged.
        ''' </summary>
        Public Shared Function FileExists(ByVal astrPath As String, ByVal astrUserID As String, ByVal astrPassword As String) As Boolean
            Dim lobjXmlDocument As New System.Xml.XmlDocument
            Dim lobjFileExistsRequestMessage As New InternalResourceSr.FileExistsRequestMessage
            Dim lobjBooleanResponseMessage As InternalResourceSr.BooleanResponseMessage
            Dim lstrEncryptedInputString As String
            Dim lstrDecryptedInputString As String

            lobjXmlDocument.Load(Environ("FENLEVELRunDir") & "\" & ProgramExecution.GetRuntimeEnvironment() & "\ConfigFiles\Environment.Xml")

            lobjFileExistsRequestMessage.Path = astrPath

            lobjFileExistsRequestMessage.UserID = astrUserID
            lobjFileExistsRequestMessage.Password = astrPassword

            Dim lobjBasicHttpBinding As New BasicHttpBinding
            lobjBasicHttpBinding.MaxReceivedMessageSize = 2147483647
            Dim lobjEndpointAddress As New EndpointAddress("http://" & lobjXmlDocument.DocumentElement.SelectSingleNode("MNIBWebServiceAddress").InnerText() & "/InternalResourceV4/InternalResourceService.svc")
            Dim lobjInternalResourceServiceClient As InternalResourceSr.InternalResourceServiceClient = New InternalResourceSr.InternalResourceServiceClient(lobjBasicHttpBinding, lobjEndpointAddress)
            lobjInternalResourceServiceClient.InnerChannel.OperationTimeout = New TimeSpan(0, 5, 0)

            lstrEncryptedInputString = Xml.SerializeObject(lobjFileExistsRequestMessage).OuterXml
            lstrEncryptedInputString = Security.EncryptText(lstrEncryptedInputString, KEY)
            Dim lstrResults As String = lobjInternalResourceServiceClient.ProcessMessage(lstrEncryptedInputString)
            lobjInternalResourceServiceClient.Close()
            lstrDecryptedInputString = Security.DecryptText(lstrResults, KEY)
            lobjBooleanResponseMessage = DirectCast(Xml.DeSerializeXmlToType(lstrDecryptedInputString, GetType(InternalResourceSr.BooleanResponseMessage)), InternalResourceSr.BooleanResponseMessage)
            Return lobjBooleanResponseMessage.BooleanValue
        End Function

        ''' <summary>
        ''' Same exchange as FileExists, but with a FolderExistsRequestMessage, so the service tests
        ''' for a folder instead of a file.
        ''' </summary>
        Public Shared Function FolderExists(ByVal astrPath As String, ByVal astrUserID As String, ByVal astrPassword As String) As Boolean
            Dim lobjXmlDocument As New System.Xml.XmlDocument
            Dim lobjFolderExistsRequestMessage As New InternalResourceSr.FolderExistsRequestMessage
            Dim lobjBooleanResponseMessage As InternalResourceSr.BooleanResponseMessage
            Dim lstrEncryptedInputString As String
            Dim lstrDecryptedInputString As String

            lobjXmlDocument.Load(Environ("FENLEVELRunDir") & "\" & ProgramExecution.GetRuntimeEnvironment() & "\ConfigFiles\Environment.Xml")

            lobjFolderExistsRequestMessage.Path = astrPath

            lobjFolderExistsRequestMessage.UserID = astrUserID
            lobjFolderExistsRequestMessage.Password = astrPassword

            Dim lobjBasicHttpBinding As New BasicHttpBinding
            lobjBasicHttpBinding.MaxReceivedMessageSize = 2147483647
            Dim lobjEndpointAddress As New EndpointAddress("http://" & lobjXmlDocument.DocumentElement.SelectSingleNode("MNIBWebServiceAddress").InnerText() & "/InternalResourceV4/InternalResourceService.svc")
            Dim lobjInternalResourceServiceClient As InternalResourceSr.InternalResourceServiceClient = New InternalResourceSr.InternalResourceServiceClient(lobjBasicHttpBinding, lobjEndpointAddress)
            lobjInternalResourceServiceClient.InnerChannel.OperationTimeout = New TimeSpan(0, 5, 0)

            lstrEncryptedInputString = Xml.SerializeObject(lobjFolderExistsRequestMessage).OuterXml
            lstrEncryptedInputString = Security.EncryptText(lstrEncryptedInputString, KEY)
            Dim lstrResults As String = lobjInternalResourceServiceClient.ProcessMessage(lstrEncryptedInputString)
            lobjInternalResourceServiceClient.Close()
            lstrDecryptedInputString = Security.DecryptText(lstrResults, KEY)
            lobjBooleanResponseMessage = DirectCast(Xml.DeSerializeXmlToType(lstrDecryptedInputString, GetType(InternalResourceSr.BooleanResponseMessage)), InternalResourceSr.BooleanResponseMessage)
            Return lobjBooleanResponseMessage.BooleanValue
        End Function

        ''' <summary>
        ''' Asks the service to create the folder at astrPath. As with PutFile, the reply is neither
        ''' decrypted nor inspected.
        ''' </summary>
        Public Shared Sub CreateFolder(ByVal astrPath As String, ByVal astrUserID As String, ByVal astrPassword As String)
            Dim lobjXmlDocument As New System.Xml.XmlDocument
            Dim lobjCreateFolderRequestMessage As New InternalResourceSr.CreateFolderRequestMessage
            Dim lstrEncryptedInputString As String

            lobjXmlDocument.Load(Environ("FENLEVELRunDir") & "\" & ProgramExecution.GetRuntimeEnvironment() & "\ConfigFiles\Environment.Xml")

            lobjCreateFolderRequestMessage.Path = astrPath

            lobjCreateFolderRequestMessage.UserID = astrUserID
            lobjCreateFolderRequestMessage.Password = astrPassword

            Dim lobjBasicHttpBinding As New BasicHttpBinding
            lobjBasicHttpBinding.MaxReceivedMessageSize = 2147483647
            Dim lobjEndpointAddress As New EndpointAddress("http://" & lobjXmlDocument.DocumentElement.SelectSingleNode("MNIBWebServiceAddress").InnerText() & "/InternalResourceV4/InternalResourceService.svc")
            Dim lobjInternalResourceServiceClient As InternalResourceSr.InternalResourceServiceClient = New InternalResourceSr.InternalResourceServiceClient(lobjBasicHttpBinding, lobjEndpointAddress)
            lobjInternalResourceServiceClient.InnerChannel.OperationTimeout = New TimeSpan(0, 5, 0)

            lstrEncryptedInputString = Xml.SerializeObject(lobjCreateFolderRequestMessage).OuterXml
            lstrEncryptedInputString = Security.EncryptText(lstrEncryptedInputString, KEY)

            lobjInternalResourceServiceClient.ProcessMessage(lstrEncryptedInputString)
            lobjInternalResourceServiceClient.Close()
        End Sub

        ''' <summary>
        ''' Deletes through the local file system with the caller's own rights. astrUserID and
        ''' astrPassword are not used in the body.
        ''' </summary>
        Public Shared Sub DeleteFile(ByVal astrPath As String, ByVal astrUserID As String, ByVal astrPassword As String)
            Dim lobjFileInfo As IO.FileInfo

            ' GetFileInfo returns a FileInfo even when nothing exists at the path, which is why
            ' Exists is tested next.
            lobjFileInfo = FileIO.FileSystem.GetFileInfo(astrPath)
            If lobjFileInfo.Exists Then
                lobjFileInfo.Delete()
            Else
                ' A missing file is reported as a plain Exception with this message, not as
                ' FileNotFoundException.
                Throw New Exception("File Not Found")
            End If
        End Sub

        ''' <summary>
        ''' Asks the service to delete the folder at astrPath. ablnRecursive is sent as the
        ''' request's Recursive flag, and the reply is ignored as in CreateFolder.
        ''' </summary>
        Public Shared Sub DeleteFolder(ByVal astrPath As String, ByVal ablnRecursive As Boolean, ByVal astrUserID As String, ByVal astrPassword As String)
            Dim lobjXmlDocument As New System.Xml.XmlDocument
            Dim lobjDeleteFolderRequestMessage As New InternalResourceSr.DeleteFolderRequestMessage
            Dim lstrEncryptedInputString As String

            lobjXmlDocument.Load(Environ("FENLEVELRunDir") & "\" & ProgramExecution.GetRuntimeEnvironment() & "\ConfigFiles\Environment.Xml")

            lobjDeleteFolderRequestMessage.Path = astrPath

            lobjDeleteFolderRequestMessage.Recursive = ablnRecursive

            lobjDeleteFolderRequestMessage.UserID = astrUserID
            lobjDeleteFolderRequestMessage.Password = astrPassword

            Dim lobjBasicHttpBinding As New BasicHttpBinding
            lobjBasicHttpBinding.MaxReceivedMessageSize = 2147483647
            Dim lobjEndpointAddress As New EndpointAddress("http://" & lobjXmlDocument.DocumentElement.SelectSingleNode("MNIBWebServiceAddress").InnerText() & "/InternalResourceV4/InternalResourceService.svc")
            Dim lobjInternalResourceServiceClient As InternalResourceSr.InternalResourceServiceClient = New InternalResourceSr.InternalResourceServiceClient(lobjBasicHttpBinding, lobjEndpointAddress)
            lobjInternalResourceServiceClient.InnerChannel.OperationTimeout = New TimeSpan(0, 5, 0)

            lstrEncryptedInputString = Xml.SerializeObject(lobjDeleteFolderRequestMessage).OuterXml
            lstrEncryptedInputString = Security.EncryptText(lstrEncryptedInputString, KEY)

            lobjInternalResourceServiceClient.ProcessMessage(lstrEncryptedInputString)
            lobjInternalResourceServiceClient.Close()
        End Sub
    End Class

    ''' <summary>
    ''' Directory account lookup through the same encrypted service call.
    ''' </summary>
    Public Class ActiveDirectory
        ''' <summary>
        ''' Looks up an account in astrDomain, which defaults to directory.example when the caller
        ''' omits it. The result is an Account whose XmlEntry holds the reply XML.
        ''' </summary>
        Public Shared Function GetAccount(ByVal astrAccountName As String, ByVal astrUserID As String, ByVal astrPassword As String, Optional ByVal astrDomain As String = "directory.example") As Account
            Dim lobjXmlDocument As New System.Xml.XmlDocument
            Dim lobjXmlResponseMessage As InternalResourceSr.XmlResponseMessage
            Dim lobjGetAccountRequestMessage As New InternalResourceSr.GetAccountRequestMessage
            Dim lstrEncryptedInputString As String
            Dim lstrReturnXml As String
            ' The Account is created before the call but only returned on the success path. The
            ' other paths throw or return Nothing.
            Dim lobjAccount As New Account
            Dim lobjXmlDoc As System.Xml.XmlDocument

            lobjXmlDocument.Load(Environ("FENLEVELRunDir") & "\" & ProgramExecution.GetRuntimeEnvironment() & "\ConfigFiles\Environment.Xml")

            lobjGetAccountRequestMessage.AccountDomain = astrDomain
            lobjGetAccountRequestMessage.AccountName = astrAccountName
            lobjGetAccountRequestMessage.UserID = astrUserID
            lobjGetAccountRequestMessage.Password = astrPassword

            Dim lobjBasicHttpBinding As New BasicHttpBinding
            lobjBasicHttpBinding.MaxReceivedMessageSize = 2147483647
            Dim lobjEndpointAddress As New EndpointAddress("http://" & lobjXmlDocument.DocumentElement.SelectSingleNode("MNIBWebServiceAddress").InnerText() & "/InternalResourceV4/InternalResourceService.svc")
            Dim lobjInternalResourceServiceClient As InternalResourceSr.InternalResourceServiceClient = New InternalResourceSr.InternalResourceServiceClient(lobjBasicHttpBinding, lobjEndpointAddress)
            lobjInternalResourceServiceClient.InnerChannel.OperationTimeout = New TimeSpan(0, 5, 0)

            lstrEncryptedInputString = Xml.SerializeObject(lobjGetAccountRequestMessage).OuterXml
            lstrEncryptedInputString = Security.EncryptText(lstrEncryptedInputString, KEY)

            ' ProcessMessage and DecryptText run before Close, and the raw decrypted text is kept
            ' so it can be checked before parsing.
            lstrReturnXml = Security.DecryptText(lobjInternalResourceServiceClient.ProcessMessage(lstrEncryptedInputString), KEY)
            lobjInternalResourceServiceClient.Close()
            ' An empty or all-whitespace decrypted reply is treated as no such account and throws,
            ' before deserialization is attempted on text that could not be parsed.
            If lstrReturnXml.Trim.Length = 0 Then
                Throw New Exception("Account Not Found")
            Else
                lobjXmlResponseMessage = DirectCast(Xml.DeSerializeXmlToType(lstrReturnXml, GetType(InternalResourceSr.XmlResponseMessage)), InternalResourceSr.XmlResponseMessage)

                ' A parsed reply without ResponseXml returns Nothing rather than throwing, so
                ' callers must handle both outcomes.
                If lobjXmlResponseMessage.ResponseXml Is Nothing Then
                    Return Nothing
                Else
                    lobjXmlDoc = New System.Xml.XmlDocument
                    lobjXmlDoc.AppendChild(lobjXmlDoc.ImportNode(lobjXmlResponseMessage.ResponseXml, True))
                    ' XmlEntry gets its own document, deep-copied with ImportNode, instead of a
                    ' node still owned by the deserialized message.
                    lobjAccount.XmlEntry = lobjXmlDoc

                    Return lobjAccount
                End If
            End If

        End Function
    End Class
End Class
