Imports System.IO
Imports System.Security.Cryptography.X509Certificates
Imports System.Xml
Imports IBM.WMQ
Imports Fenlevel.Integration.Cryptography.Library.v4

''' <summary>
''' Short example of the utility library. Run from its run folder (run/DEVE/Bin), with
''' FENLEVELRunDir, MSCRUNDIR and FenlevelRunDir set to run/, as: UtilityLibraryExample JOB ARGS...
''' </summary>
Module Program
    ''' <summary>
    ''' Chooses a job by the first argument and reads the rest by fixed position. It returns 2 after
    ''' printing the usage or for an unknown job, and 0 when a job finishes; exceptions from parsing
    ''' or from the library are not caught here and end the program.
    ''' </summary>
    Function Main(ByVal astrArgs() As String) As Integer
        ' With no arguments only the job list is printed; a job's own argument count is checked
        ' only where its branch tests astrArgs.Length.
        If astrArgs.Length = 0 Then
            Console.WriteLine("jobs: env | age BIRTHDATE [ASOF] | encrypt TEXT KEY | decrypt TEXT KEY | removeemptytags FILE.xml" & vbLf &
                              "      msgid TEXT | mqput QUEUE BODY [PRIORITY] | mqrequest BODY WAITSECONDS [noresponder] | translog INPUTFIELDS FIELD RESULT" & vbLf &
                              "      email FROM TO|TECHNICAL|DEVELOPMENT|ALL SUBJECT BODY [ATTACHMENT...]" & vbLf &
                              "      ftp ls|get|del|put URI USER PASSWORD [FILE OVERWRITE [RECFM LRECL]]" & vbLf &
                              "      ftps ls|get|del|put URI USER PASSWORD CERT.pfx [FILE OVERWRITE | OUTFILE]")
            Console.WriteLine("      svcasetup DBUSER DBPASSWORD DATABASE SERVER | svcaccount get [ID] | svcaccount save ID NAME PASSWORD [DESCRIPTION] | svcaccount delete ID")
            Console.WriteLine("      getsvcaccount ID | sql scalar|query|proc DATABASE STATEMENT [@NAME VALUE]... | warehouse queue NAME | warehouse editresult ID | warehouse editresults MESSAGEID INTEGRATION")
            Console.WriteLine("      account NAME [DOMAIN] | file get|put|exists|folderexists|mkdir|rmdir|list|delete UNCPATH [TEXT] | state persist TEXT [COMMENT] | state persistquery QUERY TEXT COMMENT")
            Console.WriteLine("      state get ID | state getquery QUERY | state clear ID | stamppdf IN.pdf OUT.pdf LEFT CENTER RIGHT")
            Console.WriteLine("      validate FILE.xml SCHEMA.xsd | transform FILE.xml STYLE.xsl | pages FILE Pdf|Tiff|Jpeg | ispdf FILE")
            Console.WriteLine("      save FILE TEXT | list \\UNC\FOLDER [EXT] | soap TOADDRESS ACTION | fault REASON | cert NAME [PASSWORD]")
            Console.WriteLine("      log:event MSG:TEXT [THREADTRACE:true] | sleep:check SP:PERIOD[,DYN-CLASS]")
            Return 2
        End If
        ' Only the job name is lower-cased. The sub-commands in the nested Select blocks (ls, get,
        ' scalar, persist and so on) are compared as typed, so "GET" matches no case and does
        ' nothing.
        Select Case astrArgs(0).ToLower()
            Case "env"
                Console.WriteLine("Environment: " & ProgramExecution.GetRuntimeEnvironment() & " (" & ProgramExecution.GetRuntimeEnvironmentDisplayName() & ")")
                Console.WriteLine("Server: " & ProgramExecution.GetRuntimeServer())
                Console.WriteLine("Inside network: " & ProgramExecution.IsRunningInsideNetwork())
                Console.WriteLine("Default queue manager: " & ProgramExecution.GetDefaultQueueManagerName())
            Case "age"
                ' A third argument gives the as-of date. Date.Parse reads both dates in the
                ' current culture, so 03/04/2000 means March or April depending on the machine's
                ' settings.
                If astrArgs.Length > 2 Then
                    Console.WriteLine(Person.GetAge(Date.Parse(astrArgs(1)), Date.Parse(astrArgs(2))))
                Else
                    Console.WriteLine(Person.GetAge(Date.Parse(astrArgs(1))))
                End If
            Case "encrypt"
                Console.WriteLine(Security.EncryptText(astrArgs(1), astrArgs(2)))
            Case "decrypt"
                Console.WriteLine(Security.DecryptText(astrArgs(1), astrArgs(2)))
            Case "removeemptytags"
                Dim lobjDoc As New XmlDocument
                lobjDoc.Load(astrArgs(1))
                Console.WriteLine(Xml.RemoveEmptyTags(lobjDoc).OuterXml)
            Case "msgid"
                ' Round trip: the text becomes its message-ID string, that string becomes bytes,
                ' and the bytes become a string again, so the first and last parts of the output
                ' can be compared.
                Dim lstrHex As String = MqSeries.ConvertMessageIDToString(astrArgs(1))
                Dim lbytId() As Byte = MqSeries.ConvertStringToMessageID(lstrHex)
                Console.WriteLine(lstrHex & " = bytes " & String.Join(",", lbytId) & " = " & MqSeries.ConvertMessageIDToString(lbytId))
            Case "mqput"
                ' Four or more arguments select the overload that also takes PRIORITY, converted
                ' with CInt; with three, the shorter overload is used. Either way the message is
                ' then read back from the same queue.
                If astrArgs.Length > 3 Then
                    MqSeries.PutMessage(ProgramExecution.GetDefaultQueueManagerName(), astrArgs(1), astrArgs(2), True, False, CInt(astrArgs(3)), "EXAMPLE", "", "", False, "CAFE")
                Else
                    MqSeries.PutMessage(ProgramExecution.GetDefaultQueueManagerName(), astrArgs(1), astrArgs(2), False, False, "EXAMPLE")
                End If
                ' A wait of zero means the get does not wait. An empty queue makes IBM MQ raise
                ' MQException (reason 2033), and the message shown is simply the next one in the
                ' queue's order, which need not be the one just put.
                ShowMessage(TakeMessage(astrArgs(1), 0))
            Case "mqrequest"
                ' The responder stands for the program that serves the request queue.
                If astrArgs.Length < 4 Then
                    Dim lobjResponder As New Threading.Thread(
                        Sub()
                            Dim lobjRequest As MQMessage = TakeMessage("EXAMPLE.REQUEST", 30000)
                            Console.Write("responder got: ")
                            ShowMessage(lobjRequest)
                            MqSeries.PutMessage(lobjRequest.ReplyToQueueManagerName, lobjRequest.ReplyToQueueName, "reply to " & astrArgs(1), False, True, "", "", "", False, MqSeries.ConvertMessageIDToString(lobjRequest.MessageId))
                        End Sub)
                    ' The thread starts before the request is sent, so it is already waiting when
                    ' the request arrives. As a foreground thread it keeps the process alive until
                    ' it has replied or its get has failed.
                    lobjResponder.Start()
                End If
                ' WAITSECONDS is converted with CInt; the 60 and "EXAMPLE" are passed to the
                ' library unchanged, and the printed value is what PerformRequestReply returns.
                Console.WriteLine(MqSeries.PerformRequestReply(ProgramExecution.GetDefaultQueueManagerName(), "EXAMPLE.REQUEST", "EXAMPLE.REPLY", astrArgs(1), CInt(astrArgs(2)), 60, "EXAMPLE"))
            Case "translog"
                ' INPUTFIELDS is the last constructor argument. GetInputField then looks up FIELD
                ' by name, and Post is called with "Done", the current time and RESULT.
                Dim lobjLog As New TransactionLog("EXAMPLE", "Example", "Lookup", Now, Environment.UserName, "Console", "", "", astrArgs(1))
                Console.WriteLine(astrArgs(2) & " = " & lobjLog.GetInputField(astrArgs(2)))
                lobjLog.Post("Done", Now, astrArgs(3))
                ' The next message on UTIL_TRANSACTION_LOG_POST is read without waiting, to show
                ' what the post left there.
                ShowMessage(TakeMessage("UTIL_TRANSACTION_LOG_POST", 0))
            Case "email"
                Dim ludtSupport As Email.udtSupportType
                ' Enum.TryParse ignores case and also accepts numeric text, so "1" picks a support
                ' group by its value. When the third argument parses, any attachment arguments are
                ' ignored.
                If [Enum].TryParse(astrArgs(2), True, ludtSupport) Then
                    Email.Send(astrArgs(1), ludtSupport, astrArgs(3), astrArgs(4))
                ElseIf astrArgs.Length = 5 Then
                    Email.Send(astrArgs(1), astrArgs(2), astrArgs(3), astrArgs(4))
                Else
                    ' Each attachment file is read fully into memory and named by its file name
                    ' without the folder.
                    Email.Send(astrArgs(1), astrArgs(2), astrArgs(3), astrArgs(4), astrArgs.Skip(5).Select(
                        Function(lstrFile) New Email.EmailAttachment With {.Content = New MemoryStream(File.ReadAllBytes(lstrFile)), .Name = Path.GetFileName(lstrFile)}).ToList())
                End If
                Console.WriteLine("sent")
            Case "ftp", "ftps"
                Dim lobjUri As New Uri(astrArgs(2))
                ' For ftps, index 5 is a .pfx file opened with an empty password. Plain ftp leaves
                ' the certificate Nothing, and that selects the unsecured calls below.
                Dim lobjCert As X509Certificate2 = If(astrArgs(0).ToLower() = "ftps", New X509Certificate2(astrArgs(5), ""), Nothing)
                ' An "s" is appended to the sub-command when a certificate is loaded, so one
                ' Select serves both jobs: "ftps get" becomes "gets" while "ftp get" stays "get".
                Select Case astrArgs(1) & If(lobjCert Is Nothing, "", "s")
                    Case "ls", "lss"
                        Dim lobjFiles = If(lobjCert Is Nothing, Ftp.GetDirectoryListing(lobjUri, astrArgs(3), astrArgs(4)),
                                           Ftp.GetDirectoryListingSecure(lobjUri, astrArgs(3), astrArgs(4), lobjCert))
                        For Each lobjFile In lobjFiles
                            Console.WriteLine(lobjFile.ModifiedDate.ToString("yyyy-MM-dd HH:mm") & "  " & lobjFile.Path)
                        Next
                    Case "get"
                        Console.Write(New StreamReader(Ftp.GetFile(lobjUri, astrArgs(3), astrArgs(4))).ReadToEnd())
                    Case "gets"
                        ' With OUTFILE (index 6) the overload taking that extra value is used and
                        ' nothing is printed; without it the returned stream is printed as text.
                        If astrArgs.Length > 6 Then
                            Ftp.GetFileSecure(lobjUri, astrArgs(6), astrArgs(3), astrArgs(4), lobjCert)
                        Else
                            Console.Write(New StreamReader(Ftp.GetFileSecure(lobjUri, astrArgs(3), astrArgs(4), lobjCert)).ReadToEnd())
                        End If
                    Case "del"
                        Ftp.DeleteFile(lobjUri, astrArgs(3), astrArgs(4))
                    Case "dels"
                        Ftp.DeleteFileSecure(lobjUri, astrArgs(3), astrArgs(4), lobjCert)
                    Case "put"
                        ' FILE is index 5 and OVERWRITE is index 6, parsed by Boolean.Parse, so
                        ' only true or false is accepted, in any case. RECFM and LRECL are passed
                        ' only when both are present (nine arguments); otherwise an empty string
                        ' and 0 are passed.
                        Ftp.PutFile(lobjUri, New MemoryStream(File.ReadAllBytes(astrArgs(5))), astrArgs(3), astrArgs(4), Boolean.Parse(astrArgs(6)),
                                    If(astrArgs.Length > 8, astrArgs(7), ""), If(astrArgs.Length > 8, CInt(astrArgs(8)), 0))
                    Case "puts"
                        ' Index 5 holds the certificate here, so FILE and OVERWRITE move to
                        ' indexes 6 and 7, and no record format arguments are taken.
                        Ftp.PutFileSecure(lobjUri, New MemoryStream(File.ReadAllBytes(astrArgs(6))), astrArgs(3), astrArgs(4), Boolean.Parse(astrArgs(7)), lobjCert)
                End Select
                Console.WriteLine("done")
            Case "svcasetup"
                ' A new key in IB.Key and the service account database's logon in svca.dat, as SvcAccount reads them.
                Dim lstrConfig As String = Environ("FENLEVELRunDir") & "\" & ProgramExecution.GetRuntimeEnvironment() & "\ConfigFiles\"
                ' A 32-byte key suits AES-256. It is protected with DPAPI under CurrentUser, so
                ' only the same Windows user can unprotect it, and KeyManager.Read must be given
                ' the CurrentUser scope to read it back.
                Dim lbytKey() As Byte = Random.GenerateCrytpoRandomBytes(32)
                File.WriteAllBytes(lstrConfig & "IB.Key", System.Security.Cryptography.ProtectedData.Protect(lbytKey, Nothing, System.Security.Cryptography.DataProtectionScope.CurrentUser))
                Dim lstrLogon As String = "<UserID>" & astrArgs(1) & "</UserID><Password>" & astrArgs(2) & "</Password><DatabaseName>" & astrArgs(3) & "</DatabaseName><DatabaseServerInstance>" & astrArgs(4) & "</DatabaseServerInstance>"
                ' The 16-byte IV equals the AES block size. MergeIVandCipher writes it ahead of
                ' the cipher bytes, so a reader calls SplitIVandCipher with an IV length of 16.
                Dim lbytIV() As Byte = Random.GenerateCrytpoRandomBytes(16)
                ' The same logon fragment is written both as the main entry and inside Replica.
                File.WriteAllBytes(lstrConfig & "svca.dat", Encryption.MergeIVandCipher(lbytIV, Encryption.Encrypt("<SvcAccountDatabase>" & lstrLogon & "<Replica>" & lstrLogon & "</Replica></SvcAccountDatabase>", lbytKey, lbytIV)))
            Case "svcaccount"
                Select Case astrArgs(1)
                    Case "get"
                        ' With an ID, the single result is wrapped in a list and Nothing is
                        ' filtered out, so an unknown ID prints no line. Without an ID, every
                        ' account that SvcAccount.Get returns is printed.
                        For Each lobjAccount As SvcAccount In If(astrArgs.Length > 2, {SvcAccount.Get(astrArgs(2))}.Where(Function(a) a IsNot Nothing).ToList(), SvcAccount.Get())
                            Console.WriteLine(lobjAccount.SvcAccountID & ": " & lobjAccount.Name & " / " & lobjAccount.Password & " (" & lobjAccount.Description & ", encrypted " & lobjAccount.IsEncrypted & ", created " & lobjAccount.CreatedDateTime & ", modified " & lobjAccount.ModifiedDateTime & ")")
                        Next
                    Case "save"
                        ' An existing account is updated. Otherwise a new one is built from the
                        ' given ID, name and password, and the same values are assigned again
                        ' before Save, which receives the current Windows user name.
                        Dim lobjAccount As SvcAccount = SvcAccount.Get(astrArgs(2))
                        If lobjAccount Is Nothing Then lobjAccount = New SvcAccount(astrArgs(2), astrArgs(3), astrArgs(4), "", True)
                        lobjAccount.Name = astrArgs(3)
                        lobjAccount.Password = astrArgs(4)
                        If astrArgs.Length > 5 Then lobjAccount.Description = astrArgs(5)
                        lobjAccount.Save(Environment.UserName)
                    Case "delete"
                        SvcAccount.Get(astrArgs(2)).Delete()
                End Select
            Case "getsvcaccount"
                Dim lstrName As String = "", lstrPassword As String = ""
                ' The name and password come back through the two ByRef arguments, which start as
                ' empty strings.
                Security.GetSvcAccount(astrArgs(1), lstrName, lstrPassword)
                Console.WriteLine(lstrName & " / " & lstrPassword)
            Case "sql"
                ' Everything from index 4 on is passed as the parameter array, in the order typed.
                ' For example, "@Id 5" becomes the two items "@Id" and "5".
                Dim lstrParms() As String = astrArgs.Skip(4).ToArray()
                Select Case astrArgs(1)
                    ' The statement (index 3) comes before the database (index 2) in these calls,
                    ' and server, user and password are fixed literals in this example.
                    Case "scalar" : Console.WriteLine(InternalResource.Database.ExecuteScalar(astrArgs(3), astrArgs(2), "SERVER", "user", "password", lstrParms))
                    Case "query" : Console.WriteLine(InternalResource.Database.ExecuteQuery(astrArgs(3), astrArgs(2), "SERVER", "user", "password", False, lstrParms).OuterXml)
                    Case "proc" : Console.WriteLine(InternalResource.Database.ExecuteStoredProcedure(astrArgs(3), astrArgs(2), "SERVER", "user", "password", lstrParms).OuterXml)
                End Select
            Case "warehouse"
                Select Case astrArgs(1)
                    ' GetQueueProperties receives NAME, an empty second value and True, followed
                    ' by the warehouse database name and the literal connection values.
                    Case "queue" : Console.WriteLine(InternalResource.MessageWarehouse.GetQueueProperties(astrArgs(2), "", True, "MessageWarehouse", "SERVER", "user", "password").OuterXml)
                    Case "editresult" : Console.WriteLine(InternalResource.MessageWarehouse.GetEditResult(astrArgs(2), "MessageWarehouse", "SERVER", "user", "password").OuterXml)
                    Case "editresults" : Console.WriteLine(InternalResource.MessageWarehouse.GetEditResults(astrArgs(2), astrArgs(3), "", True, "MessageWarehouse", "SERVER", "user", "password").OuterXml)
                End Select
            Case "account"
                ' Without a DOMAIN argument, a fixed default domain is passed; the account's entry
                ' is printed as XML.
                Console.WriteLine(InternalResource.ActiveDirectory.GetAccount(astrArgs(1), "user", "password", If(astrArgs.Length > 2, astrArgs(2), "directory.example")).XmlEntry.OuterXml)
            Case "file"
                Dim lstrPath As String = astrArgs(2)
                Select Case astrArgs(1)
                    ' GetFile returns Base64 text, which is decoded to bytes and shown as UTF-8
                    ' text.
                    Case "get" : Console.WriteLine(Text.Encoding.UTF8.GetString(Convert.FromBase64String(InternalResource.FileSystem.GetFile(lstrPath, "user", "password"))))
                    ' TEXT is encoded as UTF-8 and handed over in a MemoryStream.
                    Case "put" : InternalResource.FileSystem.PutFile(New MemoryStream(Text.Encoding.UTF8.GetBytes(astrArgs(3))), lstrPath, "user", "password")
                    Case "exists" : Console.WriteLine(InternalResource.FileSystem.FileExists(lstrPath, "user", "password"))
                    Case "folderexists" : Console.WriteLine(InternalResource.FileSystem.FolderExists(lstrPath, "user", "password"))
                    Case "mkdir" : InternalResource.FileSystem.CreateFolder(lstrPath, "user", "password")
                    ' The True argument asks for a recursive folder delete.
                    Case "rmdir" : InternalResource.FileSystem.DeleteFolder(lstrPath, True, "user", "password")
                    Case "delete" : InternalResource.FileSystem.DeleteFile(lstrPath, "user", "password")
                    Case "list"
                        For Each lobjFile In InternalResource.FileSystem.GetDirectoryListing(New Uri(lstrPath), True)
                            Console.WriteLine(lobjFile.RelativePath & " " & lobjFile.ModifiedDate)
                        Next
                End Select
            Case "state"
                Dim lstrID As String = "", lstrComment As String = ""
                Select Case astrArgs(1)
                    ' The state is kept with an expiry 30 days from now. COMMENT is optional and
                    ' defaults to an empty string, and the printed value is what PersistState
                    ' returns.
                    Case "persist" : Console.WriteLine(StatePersistence.PersistState(astrArgs(2), If(astrArgs.Length > 3, astrArgs(3), ""), Now.AddDays(30)))
                    Case "persistquery" : Console.WriteLine(StatePersistence.PersistState(astrArgs(2), astrArgs(3), astrArgs(4)))
                    ' The comment comes back through the ByRef argument and is printed beside the
                    ' state.
                    Case "get" : Console.WriteLine(StatePersistence.RetrieveState(astrArgs(2), lstrComment) & " (" & lstrComment & ")")
                    ' Both the ID found by QUERY and its comment come back ByRef.
                    Case "getquery" : Console.WriteLine(StatePersistence.RetrieveState(astrArgs(2), lstrID, lstrComment) & " (" & lstrID & ", " & lstrComment & ")")
                    Case "clear" : StatePersistence.ClearState(astrArgs(2))
                End Select
            Case "stamppdf"
                ' The three texts are stamped with the fixed value 8 as the last argument, and
                ' WriteAllBytes replaces OUT.pdf if it already exists.
                File.WriteAllBytes(astrArgs(2), FileUpdate.StampPdf(File.ReadAllBytes(astrArgs(1)), astrArgs(3), astrArgs(4), astrArgs(5), 8))
            Case "validate"
                Dim lobjDoc As New XmlDocument
                lobjDoc.Load(astrArgs(1))
                ' ValidateXmlDocument returns Nothing when the document is valid and otherwise the
                ' schema exception, which is formatted for output.
                Dim lobjError As System.Xml.Schema.XmlSchemaException = Xml.ValidateXmlDocument(lobjDoc, Xml.GetXmlSchemaUsingFullPath(astrArgs(2)))
                Console.WriteLine(If(lobjError Is Nothing, "valid", Xml.FormatXmlSchemaValidationErrorText(lobjError)))
            Case "transform"
                Dim lobjDoc As New XmlDocument
                lobjDoc.Load(astrArgs(1))
                Console.WriteLine(Xml.TransformXmlDocumentToString(lobjDoc, Xml.GetXslTransformUsingFullPath(astrArgs(2))))
            Case "pages"
                Dim lobjStream As MemoryStream = Files.GetFile(New Uri(astrArgs(1)))
                ' The stream is rewound so that GetPageCount starts from the first byte.
                lobjStream.Position = 0
                ' Enum.Parse is called without ignoreCase here, so the type must be typed exactly
                ' as Pdf, Tiff or Jpeg.
                Console.WriteLine(Files.GetPageCount(lobjStream, [Enum].Parse(GetType(PageCountFileType), astrArgs(2))))
            Case "ispdf"
                ' IsValidPdf takes the file as Base64 text, not as bytes.
                Console.WriteLine(FileUpdate.IsValidPdf(Convert.ToBase64String(File.ReadAllBytes(astrArgs(1)))))
            Case "save"
                ' The file is saved with False as the third argument, and FileExists then checks
                ' the same path given as a string.
                Files.SaveFile(New Uri(astrArgs(1)), astrArgs(2), False)
                Console.WriteLine(Files.FileExists(astrArgs(1)))
            Case "list"
                ' The extension filter is optional and is an empty string when not given.
                For Each lobjFile In Files.GetDirectoryListing(New Uri(astrArgs(1)), True, "", If(astrArgs.Length > 2, astrArgs(2), ""))
                    Console.WriteLine(lobjFile.RelativePath & vbTab & lobjFile.ModifiedDate)
                Next
            Case "soap"
                Dim lobjBody As New XmlDocument
                lobjBody.LoadXml("<Ping xmlns=""urn:example"">" & Date.Now.ToString("s") & "</Ping>")
                ' The To endpoint reference and the envelope use the same SOAP 1.1 with
                ' WS-Addressing 1.0 version, so the addressing header matches the envelope.
                Dim lobjTo As XmlDocument = Soap.CreateEndpointReference(astrArgs(1), Soap.udtSoapMessageVersion.Soap11WSAddressing10)
                Console.WriteLine(Soap.SendHttp(Soap.CreateSoapEnvelope(astrArgs(2), lobjTo.DocumentElement, Soap.udtSoapMessageVersion.Soap11WSAddressing10, lobjBody.DocumentElement)).OuterXml)
            Case "fault"
                ' The fault uses SOAP 1.2 with a Sender code, the given reason text and the
                ' ultimate-receiver role.
                Console.WriteLine(Soap.CreateSoapFault(Soap.udtSoapMessageVersion.Soap12WSAddressing10, Soap.udtSoapCodes.Sender, astrArgs(1), Soap.udtSoapRoles.RoleUltimateReceiver, "example detail").OuterXml)
            Case "cert"
                Dim lobjCert = Security.LoadCertificateFromFile(astrArgs(1), If(astrArgs.Length > 2, astrArgs(2), ""))
                Console.WriteLine(lobjCert.Subject & " private key: " & lobjCert.HasPrivateKey)
            Case "log:event"
                ' The library reads its own parameters (MSG, THREADTRACE) from the command line.
                Dim lstrMessage As String = ProgramExecution.GetCommandLineParmValue("MSG")
                ' The same text goes to the event log, the trace and the thread trace, in that
                ' order.
                ProgramExecution.LogApplicationEvent(lstrMessage, EventLogEntryType.Information, "example")
                ProgramExecution.LogTraceMessage(lstrMessage)
                ProgramExecution.LogThreadTraceMessage(lstrMessage)
            Case "sleep:check"
                ' Sleep windows come from the SP parameter on this command line.
                Dim lobjSleep As New ProgramExecution.SleepPeriodControler
                ' "awake" is printed only once CheckSleepPeriods returns, so the output marks when
                ' the check let the program continue.
                lobjSleep.CheckSleepPeriods()
                Console.WriteLine("awake")
            Case Else
                Console.WriteLine("unknown job: " & astrArgs(0))
                Return 2
        End Select
        Return 0
    End Function

    ''' <summary>
    ''' Takes the next message from a queue of the default queue manager, waiting up to aintWaitMs.
    ''' </summary>
    Private Function TakeMessage(ByVal astrQueueName As String, ByVal aintWaitMs As Integer) As MQMessage
        ' Each call makes a new connection to the default queue manager and opens the queue for
        ' shared input, so other readers can hold the queue open at the same time.
        Dim lobjQueue As MQQueue = New MQQueueManager(ProgramExecution.GetDefaultQueueManagerName()).AccessQueue(astrQueueName, MQC.MQOO_INPUT_SHARED)
        Dim lobjMessage As New MQMessage
        ' MQGMO_WAIT with WaitInterval in milliseconds; zero checks once. If no message arrives in
        ' time, Get raises MQException with reason 2033.
        lobjQueue.Get(lobjMessage, New MQGetMessageOptions With {.Options = MQC.MQGMO_WAIT, .WaitInterval = aintWaitMs})
        Return lobjMessage
    End Function

    ''' <summary>
    ''' Prints the descriptor fields, with the correlation ID in the same string form the msgid job
    ''' shows, and then the body.
    ''' </summary>
    Private Sub ShowMessage(ByVal aobjMessage As MQMessage)
        Console.WriteLine("type " & aobjMessage.MessageType & ", format '" & aobjMessage.Format & "', priority " & aobjMessage.Priority &
                          ", persistence " & aobjMessage.Persistence & ", expiry " & aobjMessage.Expiry & ", identity '" & aobjMessage.ApplicationIdData &
                          "', correlation " & MqSeries.ConvertMessageIDToString(aobjMessage.CorrelationId) & ", reply to '" & aobjMessage.ReplyToQueueName & "'")
        ' DataLength is the count of bytes still unread, so this reads the rest of the body; a
        ' second call on the same message reads nothing.
        Console.WriteLine(aobjMessage.ReadString(aobjMessage.DataLength))
    End Sub
End Module
