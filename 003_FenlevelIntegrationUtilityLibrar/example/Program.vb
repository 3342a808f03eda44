Imports System.IO
Imports System.Xml
Imports Fenlevel.Integration.Cryptography.Library.v4

''' <summary>
''' Short example of the utility library. Run from its run folder (run/DEVE/Bin), with
''' FENLEVELRunDir, MSCRUNDIR and FenlevelRunDir set to run/, as: UtilityLibraryExample JOB ARGS...
''' </summary>
Module Program
    Function Main(ByVal astrArgs() As String) As Integer
        If astrArgs.Length = 0 Then
            Console.WriteLine("jobs: env | age BIRTHDATE [ASOF] | encrypt TEXT KEY | decrypt TEXT KEY | removeemptytags FILE.xml")
            Console.WriteLine("      svcasetup DBUSER DBPASSWORD DATABASE SERVER | svcaccount get [ID] | svcaccount save ID NAME PASSWORD [DESCRIPTION] | svcaccount delete ID")
            Console.WriteLine("      getsvcaccount ID | sql scalar|query|proc DATABASE STATEMENT [@NAME VALUE]... | warehouse queue NAME | warehouse editresult ID | warehouse editresults MESSAGEID INTEGRATION")
            Console.WriteLine("      account NAME [DOMAIN] | file get|put|exists|folderexists|mkdir|rmdir|list|delete UNCPATH [TEXT] | state persist TEXT [COMMENT] | state persistquery QUERY TEXT COMMENT")
            Console.WriteLine("      state get ID | state getquery QUERY | state clear ID | stamppdf IN.pdf OUT.pdf LEFT CENTER RIGHT")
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
            Case "svcasetup"
                ' A new key in IB.Key and the service account database's logon in svca.dat, as SvcAccount reads them.
                Dim lstrConfig As String = Environ("FENLEVELRunDir") & "\" & ProgramExecution.GetRuntimeEnvironment() & "\ConfigFiles\"
                Dim lbytKey() As Byte = Random.GenerateCrytpoRandomBytes(32)
                File.WriteAllBytes(lstrConfig & "IB.Key", System.Security.Cryptography.ProtectedData.Protect(lbytKey, Nothing, System.Security.Cryptography.DataProtectionScope.CurrentUser))
                Dim lstrLogon As String = "<UserID>" & astrArgs(1) & "</UserID><Password>" & astrArgs(2) & "</Password><DatabaseName>" & astrArgs(3) & "</DatabaseName><DatabaseServerInstance>" & astrArgs(4) & "</DatabaseServerInstance>"
                Dim lbytIV() As Byte = Random.GenerateCrytpoRandomBytes(16)
                File.WriteAllBytes(lstrConfig & "svca.dat", Encryption.MergeIVandCipher(lbytIV, Encryption.Encrypt("<SvcAccountDatabase>" & lstrLogon & "<Replica>" & lstrLogon & "</Replica></SvcAccountDatabase>", lbytKey, lbytIV)))
            Case "svcaccount"
                Select Case astrArgs(1)
                    Case "get"
                        For Each lobjAccount As SvcAccount In If(astrArgs.Length > 2, {SvcAccount.Get(astrArgs(2))}.Where(Function(a) a IsNot Nothing).ToList(), SvcAccount.Get())
                            Console.WriteLine(lobjAccount.SvcAccountID & ": " & lobjAccount.Name & " / " & lobjAccount.Password & " (" & lobjAccount.Description & ", encrypted " & lobjAccount.IsEncrypted & ", created " & lobjAccount.CreatedDateTime & ", modified " & lobjAccount.ModifiedDateTime & ")")
                        Next
                    Case "save"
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
                Security.GetSvcAccount(astrArgs(1), lstrName, lstrPassword)
                Console.WriteLine(lstrName & " / " & lstrPassword)
            Case "sql"
                Dim lstrParms() As String = astrArgs.Skip(4).ToArray()
                Select Case astrArgs(1)
                    Case "scalar" : Console.WriteLine(InternalResource.Database.ExecuteScalar(astrArgs(3), astrArgs(2), "SERVER", "user", "password", lstrParms))
                    Case "query" : Console.WriteLine(InternalResource.Database.ExecuteQuery(astrArgs(3), astrArgs(2), "SERVER", "user", "password", False, lstrParms).OuterXml)
                    Case "proc" : Console.WriteLine(InternalResource.Database.ExecuteStoredProcedure(astrArgs(3), astrArgs(2), "SERVER", "user", "password", lstrParms).OuterXml)
                End Select
            Case "warehouse"
                Select Case astrArgs(1)
                    Case "queue" : Console.WriteLine(InternalResource.MessageWarehouse.GetQueueProperties(astrArgs(2), "", True, "MessageWarehouse", "SERVER", "user", "password").OuterXml)
                    Case "editresult" : Console.WriteLine(InternalResource.MessageWarehouse.GetEditResult(astrArgs(2), "MessageWarehouse", "SERVER", "user", "password").OuterXml)
                    Case "editresults" : Console.WriteLine(InternalResource.MessageWarehouse.GetEditResults(astrArgs(2), astrArgs(3), "", True, "MessageWarehouse", "SERVER", "user", "password").OuterXml)
                End Select
            Case "account"
                Console.WriteLine(InternalResource.ActiveDirectory.GetAccount(astrArgs(1), "user", "password", If(astrArgs.Length > 2, astrArgs(2), "directory.example")).XmlEntry.OuterXml)
            Case "file"
                Dim lstrPath As String = astrArgs(2)
                Select Case astrArgs(1)
                    Case "get" : Console.WriteLine(Text.Encoding.UTF8.GetString(Convert.FromBase64String(InternalResource.FileSystem.GetFile(lstrPath, "user", "password"))))
                    Case "put" : InternalResource.FileSystem.PutFile(New MemoryStream(Text.Encoding.UTF8.GetBytes(astrArgs(3))), lstrPath, "user", "password")
                    Case "exists" : Console.WriteLine(InternalResource.FileSystem.FileExists(lstrPath, "user", "password"))
                    Case "folderexists" : Console.WriteLine(InternalResource.FileSystem.FolderExists(lstrPath, "user", "password"))
                    Case "mkdir" : InternalResource.FileSystem.CreateFolder(lstrPath, "user", "password")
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
                    Case "persist" : Console.WriteLine(StatePersistence.PersistState(astrArgs(2), If(astrArgs.Length > 3, astrArgs(3), ""), Now.AddDays(30)))
                    Case "persistquery" : Console.WriteLine(StatePersistence.PersistState(astrArgs(2), astrArgs(3), astrArgs(4)))
                    Case "get" : Console.WriteLine(StatePersistence.RetrieveState(astrArgs(2), lstrComment) & " (" & lstrComment & ")")
                    Case "getquery" : Console.WriteLine(StatePersistence.RetrieveState(astrArgs(2), lstrID, lstrComment) & " (" & lstrID & ", " & lstrComment & ")")
                    Case "clear" : StatePersistence.ClearState(astrArgs(2))
                End Select
            Case "stamppdf"
                File.WriteAllBytes(astrArgs(2), FileUpdate.StampPdf(File.ReadAllBytes(astrArgs(1)), astrArgs(3), astrArgs(4), astrArgs(5), 8))
            Case Else
                Console.WriteLine("unknown job: " & astrArgs(0))
                Return 2
        End Select
        Return 0
    End Function
End Module
