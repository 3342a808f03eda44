Imports System.IO
Imports System.Security.Cryptography.X509Certificates
Imports System.Text

''' <summary>
''' Against the FTP and FTPS servers that tests/servers/start runs (addresses in Environment.xml),
''' whose files are under run/servers/ftp. Each test works in a folder of its own there.
''' </summary>
Public Class FtpTests
    Private Const mstrUser As String = "integration"
    Private Const mstrPassword As String = "secret"
    Private ReadOnly mstrEnvFolder As String = RunFolder.Use()
    ''' <summary>
    ''' A "t" plus GUID folder name gives each test instance its own server folder. It is created
    ''' directly on the server's disk so uploads have somewhere to land and results can be read back
    ''' from the file system.
    ''' </summary>
    Private ReadOnly mstrFolder As String = "t" & Guid.NewGuid.ToString("N")
    Private ReadOnly mstrServerFolder As String = Directory.CreateDirectory(Path.Combine(RunFolder.Root, "servers", "ftp", mstrFolder)).FullName

    Private Function Address(ByVal astrServer As String) As String
        ' The server address is the inner text of the Environment.xml child element with the given
        ' name.
        Return ProgramExecution.GetConfigFile("Environment.xml").DocumentElement.SelectSingleNode(astrServer).InnerText
    End Function

    Private Shared Function Content(ByVal astrText As String) As MemoryStream
        Return New MemoryStream(Encoding.ASCII.GetBytes(astrText))
    End Function

    Private Shared Function Text(ByVal aobjStream As Stream) As String
        Return New StreamReader(aobjStream).ReadToEnd()
    End Function

    <Fact>
    Public Sub FileIsPutListedGotAndDeleted()
        Dim lobjFolder As New Uri("ftp://" & Address("FtpServer") & "/" & mstrFolder)
        Dim lobjUri As New Uri(lobjFolder.OriginalString & "/subtotals.txt")
        Ftp.PutFile(lobjUri, Content("line one" & vbLf & "line two" & vbLf), mstrUser, mstrPassword, False)
        ' Single holds because the folder is new, so the uploaded file is the only entry.
        Dim lobjListed = Ftp.GetDirectoryListing(lobjFolder, mstrUser, mstrPassword).Single()
        Assert.Equal("subtotals.txt", lobjListed.Name)
        Assert.Equal(Date.Today, lobjListed.ModifiedDate.Date)
        ' ASCII mode: the server sends its line ends as CR LF
        Assert.Equal("line one" & vbCrLf & "line two" & vbCrLf, Text(Ftp.GetFile(lobjUri, mstrUser, mstrPassword)))
        Ftp.DeleteFile(lobjUri, mstrUser, mstrPassword)
        ' After the delete, the listing of the same folder comes back empty.
        Assert.Empty(Ftp.GetDirectoryListing(lobjFolder, mstrUser, mstrPassword))
        ' A refused login is reported as such.
        Assert.Contains("(530)", Assert.ThrowsAny(Of Net.WebException)(Function() Ftp.GetDirectoryListing(lobjFolder, mstrUser, "wrong")).Message)
    End Sub

    <Fact>
    Public Sub ExistingFileIsReplacedOnlyWhenOverwriteIsAllowed()
        Dim lobjUri As New Uri("ftp://" & Address("FtpServer") & "/" & mstrFolder & "/order.txt")
        Ftp.PutFile(lobjUri, Content("first"), mstrUser, mstrPassword, False)
        ' The second upload without overwrite must throw, and the next assertion reads the disk to
        ' show the first content survived.
        Dim lobjError As Exception = Assert.ThrowsAny(Of Exception)(Sub() Ftp.PutFile(lobjUri, Content("second"), mstrUser, mstrPassword, False))
        Assert.StartsWith("Existing file cannot be overwritten", lobjError.Message)
        Assert.Equal("first", File.ReadAllText(Path.Combine(mstrServerFolder, "order.txt")))
        Ftp.PutFile(lobjUri, Content("second"), mstrUser, mstrPassword, True)
        Assert.Equal("second", File.ReadAllText(Path.Combine(mstrServerFolder, "order.txt")))
    End Sub

    <Fact>
    Public Sub RecordFormatFileGoesThroughTheCommandLineClient()
        ' The library runs cmd.exe with an FTP script: the stand-in in stubs/cmd
        Environment.SetEnvironmentVariable("PATH", Path.GetFullPath(Path.Combine(RunFolder.Root, "..", "..", "..", "stubs", "cmd")) &
                                           Path.PathSeparator & Environment.GetEnvironmentVariable("PATH"))
        Directory.CreateDirectory(Path.Combine(mstrEnvFolder, "Logs"))
        Dim lobjUri As New Uri("ftp://" & Address("FtpServer") & "/" & mstrFolder & "/records.txt")
        ' Giving both a record format, "FB", and a record length, 80, sends the upload through the
        ' command-line client. The file arrives with its LF line ends unchanged.
        Ftp.PutFile(lobjUri, Content("RECORD 1" & vbLf & "RECORD 2" & vbLf), mstrUser, mstrPassword, False, "FB", 80)
        Assert.Equal("RECORD 1" & vbLf & "RECORD 2" & vbLf, File.ReadAllText(Path.Combine(mstrServerFolder, "records.txt")))

        ' Each of record format and record length requires the other; either alone is rejected
        ' with its own message.
        Assert.Equal("LogicalRecordLength required if RecForm specified",
                     Assert.ThrowsAny(Of Exception)(Sub() Ftp.PutFile(lobjUri, Content("x"), mstrUser, mstrPassword, True, "FB")).Message)
        Assert.Equal("RecForm required if LogicalRecordLength specified",
                     Assert.ThrowsAny(Of Exception)(Sub() Ftp.PutFile(lobjUri, Content("x"), mstrUser, mstrPassword, True, "", 80)).Message)

        ' The temp files hold the password: they go also when the client cannot be run.
        Dim lstrTemp As String = Path.Combine(mstrEnvFolder, "AppFiles", "Temp")
        ' The temp folder is listed before the failing run so it can be compared afterwards.
        Dim lstrBefore() As String = Directory.GetFiles(lstrTemp)
        Dim lstrPath As String = Environment.GetEnvironmentVariable("PATH")
        ' Every PATH folder containing cmd.exe is dropped, so starting the client fails with
        ' Win32Exception.
        Environment.SetEnvironmentVariable("PATH", String.Join(Path.PathSeparator, lstrPath.Split(Path.PathSeparator).Where(Function(d) Not File.Exists(Path.Combine(d, "cmd.exe")))))
        Try
            Assert.ThrowsAny(Of ComponentModel.Win32Exception)(Sub() Ftp.PutFile(lobjUri, Content("x"), mstrUser, mstrPassword, True, "FB", 80))
        Finally
            ' PATH is restored in Finally so it comes back even when the assertion fails.
            Environment.SetEnvironmentVariable("PATH", lstrPath)
        End Try
        ' The same file list afterwards shows the script files were removed despite the failure.
        Assert.Equal(lstrBefore, Directory.GetFiles(lstrTemp))
    End Sub

    <Fact>
    Public Sub SecureFilesMoveWithTheClientCertificate()
        ' The client certificate is loaded from the pfx with an empty password.
        Dim lobjCertificate As New X509Certificate2(Path.Combine(RunFolder.Root, "servers", "certs", "client.pfx"), "")
        Dim lstrHost As String = Address("FtpsServer")
        Dim lobjUri As New Uri("ftp://" & lstrHost & "/" & mstrFolder & "/filing.txt")
        ' The host/folder/name overload creates the file, then the Uri overload replaces it with
        ' overwrite True. The disk shows the LF kept on upload.
        Ftp.PutFileSecure(lstrHost, mstrFolder, "filing.txt", Content("one"), mstrUser, mstrPassword, False, lobjCertificate)
        Ftp.PutFileSecure(lobjUri, Content("two" & vbLf), mstrUser, mstrPassword, True, lobjCertificate)
        Assert.Equal("two" & vbLf, File.ReadAllText(Path.Combine(mstrServerFolder, "filing.txt")))

        Assert.Equal("filing.txt", Ftp.GetDirectoryListingSecure(New Uri("ftp://" & lstrHost & "/" & mstrFolder), mstrUser, mstrPassword, lobjCertificate).Single().Name)
        Assert.Equal("filing.txt", Ftp.GetDirectoryListingSecure(lstrHost, mstrFolder, mstrUser, mstrPassword, lobjCertificate).Single().Name)
        ' Downloads come back with CR LF, as with the plain FTP download above.
        Assert.Equal("two" & vbCrLf, Text(Ftp.GetFileSecure(lobjUri, mstrUser, mstrPassword, lobjCertificate)))
        Assert.Equal("two" & vbCrLf, Text(Ftp.GetFileSecure(lstrHost, mstrFolder, "filing.txt", mstrUser, mstrPassword, lobjCertificate)))
        Dim lstrLocal As String = Path.Combine(mstrServerFolder, "copy.txt")
        ' The local copy is written inside the server folder, so it is later deleted over FTPS as
        ' copy.txt.
        Ftp.GetFileSecure(lobjUri, lstrLocal, mstrUser, mstrPassword, lobjCertificate)
        Assert.Equal("two" & vbCrLf, File.ReadAllText(lstrLocal))
        ' A second download to an existing local path is refused with exactly this message.
        Assert.Equal("Output file already exists and canot be overwritten.",
                     Assert.ThrowsAny(Of Exception)(Sub() Ftp.GetFileSecure(lobjUri, lstrLocal, mstrUser, mstrPassword, lobjCertificate)).Message)
        ' A file the server does not have leaves no empty local file.
        Assert.ThrowsAny(Of Net.WebException)(Sub() Ftp.GetFileSecure(New Uri("ftp://" & lstrHost & "/" & mstrFolder & "/missing.txt"), lstrLocal & ".missing", mstrUser, mstrPassword, lobjCertificate))
        ' No empty local file was left behind by the failed download.
        Assert.False(File.Exists(lstrLocal & ".missing"))

        Ftp.DeleteFileSecure(lstrHost, mstrFolder, "filing.txt", mstrUser, mstrPassword, lobjCertificate)
        Ftp.DeleteFileSecure(New Uri("ftp://" & lstrHost & "/" & mstrFolder & "/copy.txt"), mstrUser, mstrPassword, lobjCertificate)
        ' Both delete overloads have worked, since the server folder is now empty.
        Assert.Empty(Directory.GetFiles(mstrServerFolder))
        ' Passing Nothing as the certificate is rejected with "Certificate Required".
        Assert.Equal("Certificate Required",
                     Assert.ThrowsAny(Of Exception)(Function() Ftp.GetDirectoryListingSecure(lobjUri, mstrUser, mstrPassword, Nothing)).Message)
    End Sub
End Class
