Imports System.IO
Imports System.Security.Cryptography.X509Certificates
Imports System.Xml
Imports IBM.WMQ

''' <summary>
''' Short example of the utility library. Run from its run folder (run/DEVE/Bin), with
''' FENLEVELRunDir, MSCRUNDIR and FenlevelRunDir set to run/, as: UtilityLibraryExample JOB ARGS...
''' </summary>
Module Program
    Function Main(ByVal astrArgs() As String) As Integer
        If astrArgs.Length = 0 Then
            Console.WriteLine("jobs: env | age BIRTHDATE [ASOF] | encrypt TEXT KEY | decrypt TEXT KEY | removeemptytags FILE.xml" & vbLf &
                              "      msgid TEXT | mqput QUEUE BODY [PRIORITY] | mqrequest BODY WAITSECONDS [noresponder] | translog INPUTFIELDS FIELD RESULT" & vbLf &
                              "      email FROM TO|TECHNICAL|DEVELOPMENT|ALL SUBJECT BODY [ATTACHMENT...]" & vbLf &
                              "      ftp ls|get|del|put URI USER PASSWORD [FILE OVERWRITE [RECFM LRECL]]" & vbLf &
                              "      ftps ls|get|del|put URI USER PASSWORD CERT.pfx [FILE OVERWRITE | OUTFILE]")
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
            Case "msgid"
                Dim lstrHex As String = MqSeries.ConvertMessageIDToString(astrArgs(1))
                Dim lbytId() As Byte = MqSeries.ConvertStringToMessageID(lstrHex)
                Console.WriteLine(lstrHex & " = bytes " & String.Join(",", lbytId) & " = " & MqSeries.ConvertMessageIDToString(lbytId))
            Case "mqput"
                If astrArgs.Length > 3 Then
                    MqSeries.PutMessage(ProgramExecution.GetDefaultQueueManagerName(), astrArgs(1), astrArgs(2), True, False, CInt(astrArgs(3)), "EXAMPLE", "", "", False, "CAFE")
                Else
                    MqSeries.PutMessage(ProgramExecution.GetDefaultQueueManagerName(), astrArgs(1), astrArgs(2), False, False, "EXAMPLE")
                End If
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
                    lobjResponder.Start()
                End If
                Console.WriteLine(MqSeries.PerformRequestReply(ProgramExecution.GetDefaultQueueManagerName(), "EXAMPLE.REQUEST", "EXAMPLE.REPLY", astrArgs(1), CInt(astrArgs(2)), 60, "EXAMPLE"))
            Case "translog"
                Dim lobjLog As New TransactionLog("EXAMPLE", "Example", "Lookup", Now, Environment.UserName, "Console", "", "", astrArgs(1))
                Console.WriteLine(astrArgs(2) & " = " & lobjLog.GetInputField(astrArgs(2)))
                lobjLog.Post("Done", Now, astrArgs(3))
                ShowMessage(TakeMessage("UTIL_TRANSACTION_LOG_POST", 0))
            Case "email"
                Dim ludtSupport As Email.udtSupportType
                If [Enum].TryParse(astrArgs(2), True, ludtSupport) Then
                    Email.Send(astrArgs(1), ludtSupport, astrArgs(3), astrArgs(4))
                ElseIf astrArgs.Length = 5 Then
                    Email.Send(astrArgs(1), astrArgs(2), astrArgs(3), astrArgs(4))
                Else
                    Email.Send(astrArgs(1), astrArgs(2), astrArgs(3), astrArgs(4), astrArgs.Skip(5).Select(
                        Function(lstrFile) New Email.EmailAttachment With {.Content = New MemoryStream(File.ReadAllBytes(lstrFile)), .Name = Path.GetFileName(lstrFile)}).ToList())
                End If
                Console.WriteLine("sent")
            Case "ftp", "ftps"
                Dim lobjUri As New Uri(astrArgs(2))
                Dim lobjCert As X509Certificate2 = If(astrArgs(0).ToLower() = "ftps", New X509Certificate2(astrArgs(5), ""), Nothing)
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
                        Ftp.PutFile(lobjUri, New MemoryStream(File.ReadAllBytes(astrArgs(5))), astrArgs(3), astrArgs(4), Boolean.Parse(astrArgs(6)),
                                    If(astrArgs.Length > 8, astrArgs(7), ""), If(astrArgs.Length > 8, CInt(astrArgs(8)), 0))
                    Case "puts"
                        Ftp.PutFileSecure(lobjUri, New MemoryStream(File.ReadAllBytes(astrArgs(6))), astrArgs(3), astrArgs(4), Boolean.Parse(astrArgs(7)), lobjCert)
                End Select
                Console.WriteLine("done")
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
        Dim lobjQueue As MQQueue = New MQQueueManager(ProgramExecution.GetDefaultQueueManagerName()).AccessQueue(astrQueueName, MQC.MQOO_INPUT_SHARED)
        Dim lobjMessage As New MQMessage
        lobjQueue.Get(lobjMessage, New MQGetMessageOptions With {.Options = MQC.MQGMO_WAIT, .WaitInterval = aintWaitMs})
        Return lobjMessage
    End Function

    Private Sub ShowMessage(ByVal aobjMessage As MQMessage)
        Console.WriteLine("type " & aobjMessage.MessageType & ", format '" & aobjMessage.Format & "', priority " & aobjMessage.Priority &
                          ", persistence " & aobjMessage.Persistence & ", expiry " & aobjMessage.Expiry & ", identity '" & aobjMessage.ApplicationIdData &
                          "', correlation " & MqSeries.ConvertMessageIDToString(aobjMessage.CorrelationId) & ", reply to '" & aobjMessage.ReplyToQueueName & "'")
        Console.WriteLine(aobjMessage.ReadString(aobjMessage.DataLength))
    End Sub
End Module
