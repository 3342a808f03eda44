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
            Case Else
                Console.WriteLine("unknown job: " & astrArgs(0))
                Return 2
        End Select
        Return 0
    End Function
End Module
