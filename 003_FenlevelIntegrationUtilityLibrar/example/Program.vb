Imports System.IO
Imports System.Xml

''' <summary>
''' Short example of the utility library. Run from its run folder (run/DEVE/Bin), with
''' FENLEVELRunDir, MSCRUNDIR and FenlevelRunDir set to run/, as: UtilityLibraryExample JOB ARGS...
''' </summary>
Module Program
    Function Main(ByVal astrArgs() As String) As Integer
        If astrArgs.Length = 0 Then
            Console.WriteLine("jobs: env | age BIRTHDATE [ASOF] | encrypt TEXT KEY | decrypt TEXT KEY | removeemptytags FILE.xml")
            Console.WriteLine("      validate FILE.xml SCHEMA.xsd | transform FILE.xml STYLE.xsl | pages FILE Pdf|Tiff|Jpeg | ispdf FILE")
            Console.WriteLine("      save FILE TEXT | list \\UNC\FOLDER [EXT] | soap TOADDRESS ACTION | fault REASON | cert NAME [PASSWORD]")
            Console.WriteLine("      log:event MSG:TEXT [THREADTRACE:true] | sleep:check SP:PERIOD[,DYN-CLASS]")
            Return 2
        End If
        Select Case astrArgs(0).ToLower()
            Case "env"
                Console.WriteLine("Environment: " & ProgramExecution.GetRuntimeEnvironment() & " (" & ProgramExecution.GetRuntimeEnvironmentDisplayName() & ")")
                Console.WriteLine("Server: " & ProgramExecution.GetRuntimeServer())
                Console.WriteLine("Inside network: " & ProgramExecution.IsRunningInsideNetwork())
                Console.WriteLine("Default queue manager: " & ProgramExecution.GetDefaultQueueManagerName())
            Case "age"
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
            Case "validate"
                Dim lobjDoc As New XmlDocument
                lobjDoc.Load(astrArgs(1))
                Dim lobjError As System.Xml.Schema.XmlSchemaException = Xml.ValidateXmlDocument(lobjDoc, Xml.GetXmlSchemaUsingFullPath(astrArgs(2)))
                Console.WriteLine(If(lobjError Is Nothing, "valid", Xml.FormatXmlSchemaValidationErrorText(lobjError)))
            Case "transform"
                Dim lobjDoc As New XmlDocument
                lobjDoc.Load(astrArgs(1))
                Console.WriteLine(Xml.TransformXmlDocumentToString(lobjDoc, Xml.GetXslTransformUsingFullPath(astrArgs(2))))
            Case "pages"
                Dim lobjStream As MemoryStream = Files.GetFile(New Uri(astrArgs(1)))
                lobjStream.Position = 0
                Console.WriteLine(Files.GetPageCount(lobjStream, [Enum].Parse(GetType(PageCountFileType), astrArgs(2))))
            Case "ispdf"
                Console.WriteLine(FileUpdate.IsValidPdf(Convert.ToBase64String(File.ReadAllBytes(astrArgs(1)))))
            Case "save"
                Files.SaveFile(New Uri(astrArgs(1)), astrArgs(2), False)
                Console.WriteLine(Files.FileExists(astrArgs(1)))
            Case "list"
                For Each lobjFile In Files.GetDirectoryListing(New Uri(astrArgs(1)), True, "", If(astrArgs.Length > 2, astrArgs(2), ""))
                    Console.WriteLine(lobjFile.RelativePath & vbTab & lobjFile.ModifiedDate)
                Next
            Case "soap"
                Dim lobjBody As New XmlDocument
                lobjBody.LoadXml("<Ping xmlns=""urn:example"">" & Date.Now.ToString("s") & "</Ping>")
                Dim lobjTo As XmlDocument = Soap.CreateEndpointReference(astrArgs(1), Soap.udtSoapMessageVersion.Soap11WSAddressing10)
                Console.WriteLine(Soap.SendHttp(Soap.CreateSoapEnvelope(astrArgs(2), lobjTo.DocumentElement, Soap.udtSoapMessageVersion.Soap11WSAddressing10, lobjBody.DocumentElement)).OuterXml)
            Case "fault"
                Console.WriteLine(Soap.CreateSoapFault(Soap.udtSoapMessageVersion.Soap12WSAddressing10, Soap.udtSoapCodes.Sender, astrArgs(1), Soap.udtSoapRoles.RoleUltimateReceiver, "example detail").OuterXml)
            Case "cert"
                Dim lobjCert = Security.LoadCertificateFromFile(astrArgs(1), If(astrArgs.Length > 2, astrArgs(2), ""))
                Console.WriteLine(lobjCert.Subject & " private key: " & lobjCert.HasPrivateKey)
            Case "log:event"
                ' The library reads its own parameters (MSG, THREADTRACE) from the command line.
                Dim lstrMessage As String = ProgramExecution.GetCommandLineParmValue("MSG")
                ProgramExecution.LogApplicationEvent(lstrMessage, EventLogEntryType.Information, "example")
                ProgramExecution.LogTraceMessage(lstrMessage)
                ProgramExecution.LogThreadTraceMessage(lstrMessage)
            Case "sleep:check"
                ' Sleep windows come from the SP parameter on this command line.
                Dim lobjSleep As New ProgramExecution.SleepPeriodControler
                lobjSleep.CheckSleepPeriods()
                Console.WriteLine("awake")
            Case Else
                Console.WriteLine("unknown job: " & astrArgs(0))
                Return 2
        End Select
        Return 0
    End Function
End Module
