Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

''' <summary>
''' Sends through the SMTP server that tests/servers/start runs, which keeps each message that
''' arrives in run/servers/mail, with the envelope's recipients in its X-RcptTo header.
''' </summary>
Public Class EmailTests
    ''' <summary>
    ''' Calling RunFolder.Use() as each test instance is built means it has run before the test body
    ''' sends any mail.
    ''' </summary>
    Private ReadOnly mstrEnvFolder As String = RunFolder.Use()

    Private Shared Function Arrived(ByVal astrSubject As String) As String
        ' Each saved message is read in turn, and the first whose Subject header equals the
        ' subject exactly is returned. It looks once, with no retry, and throws when nothing
        ' matches.
        For Each lstrFile As String In Directory.GetFiles(Path.Combine(RunFolder.Root, "servers", "mail", "new"))
            Dim lstrMessage As String = File.ReadAllText(lstrFile)
            If Header(lstrMessage, "Subject") = astrSubject Then Return lstrMessage
        Next
        Throw New Exception("No message arrived with the subject " & astrSubject)
    End Function

    Private Shared Function Header(ByVal astrMessage As String, ByVal astrName As String) As String
        Return Regex.Match(astrMessage, "(?m)^" & astrName & ": (.*)$").Groups(1).Value
    End Function

    Private Shared Function Attached(ByVal astrMessage As String, ByVal astrName As String) As String
        ' The base64 block is taken after "filename=name" and a blank line, stopping at the first
        ' character outside the base64 alphabet and LF. It is decoded as ASCII. Because the
        ' pattern uses \n, this only matches messages saved with LF line ends.
        Dim lstrBase64 As String = Regex.Match(astrMessage, "filename=" & astrName & "\n\n([A-Za-z0-9+/=\n]+)").Groups(1).Value
        Return Encoding.ASCII.GetString(Convert.FromBase64String(lstrBase64))
    End Function

    <Fact>
    Public Sub SupportGroupFromTheEnvironmentReceivesTheMail()
        ' A GUID in the subject keeps Arrived from picking up a message left by another test or an
        ' earlier run.
        Dim lstrSubject As String = "Technical " & Guid.NewGuid.ToString("N")
        Email.Send("service@court.test", Email.udtSupportType.Technical, lstrSubject, "The queue is down")
        Dim lstrMail As String = Arrived(lstrSubject)
        ' For the technical group, the group address goes in To and its lead in Cc.
        Assert.Equal("technical@support.test", Header(lstrMail, "To"))
        Assert.Equal("technical.lead@support.test", Header(lstrMail, "Cc"))
        Assert.Contains(vbLf & "The queue is down" & vbLf, lstrMail)

        lstrSubject = "All " & Guid.NewGuid.ToString("N")
        Email.Send("service@court.test", Email.udtSupportType.All, lstrSubject, "Both groups")
        lstrMail = Arrived(lstrSubject)
        ' All joins both groups, technical first, in To, and their leads in the same order in Cc.
        Assert.Equal("technical@support.test, development@support.test", Header(lstrMail, "To"))
        Assert.Equal("technical.lead@support.test, development.lead@support.test", Header(lstrMail, "Cc"))

        ' Where the environment names only the development group, with no copies, All mails that group.
        Dim lstrOther As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString("N"))
        ' A fresh temp folder laid out as TEST/ConfigFiles holds an Environment.xml with only the
        ' SMTP server and the development address.
        Directory.CreateDirectory(Path.Combine(lstrOther, "TEST", "ConfigFiles"))
        File.WriteAllText(Path.Combine(lstrOther, "TEST", "ConfigFiles", "Environment.xml"),
                          "<Environment><SMTPServer>127.0.0.1</SMTPServer><DevSupportEmailAddress>development@support.test</DevSupportEmailAddress></Environment>")
        lstrSubject = "Development-" & Guid.NewGuid.ToString("N")
        ' RunExample is given MSCRUNDIR pointing at the new folder, so only that run reads the
        ' reduced Environment.xml.
        RunExample("email service@court.test ALL " & lstrSubject & " body", 0, astrEnvironment:={"MSCRUNDIR=" & lstrOther})
        lstrMail = Arrived(lstrSubject)
        Assert.Equal("development@support.test", Header(lstrMail, "To"))
        ' That Environment.xml names no lead, so no Cc header is written and Header returns "".
        Assert.Equal("", Header(lstrMail, "Cc"))
        Directory.Delete(lstrOther, True)
    End Sub

    <Fact>
    Public Sub MailToGivenAddressesCarriesTheAttachment()
        Dim lstrSubject As String = "Receipt " & Guid.NewGuid.ToString("N")
        Using lobjContent As New MemoryStream(Encoding.ASCII.GetBytes("case 42 filed"))
            ' The recipient string is split on semicolons into the To list. The BCC address takes
            ' no part in the headers checked below.
            Email.Send("service@court.test", "clerk@court.test;judge@court.test", lstrSubject, "See the receipt", lobjContent,
                       "receipt.txt", astrBCC:="archive@court.test")
        End Using
        Dim lstrMail As String = Arrived(lstrSubject)
        Assert.Equal("clerk@court.test, judge@court.test", Header(lstrMail, "To"))
        ' X-RcptTo records the envelope: the archive address appears there but not in To, which is
        ' how the blind copy shows.
        Assert.Equal("clerk@court.test, judge@court.test, archive@court.test", Header(lstrMail, "X-RcptTo"))
        Assert.Contains(vbLf & "See the receipt" & vbLf, lstrMail)
        Assert.Equal("case 42 filed", Attached(lstrMail, "receipt.txt"))
    End Sub

    <Fact>
    Public Sub AttachmentListSkipsEmptyEntriesAndNamesUnnamedOnes()
        Dim lstrSubject As String = "Files " & Guid.NewGuid.ToString("N")
        ' The list holds three entries: one named with content, one with neither content nor name,
        ' and one with content but no name.
        Dim lobjAttachments As New List(Of Email.EmailAttachment) From {
            New Email.EmailAttachment With {.Content = New MemoryStream(Encoding.ASCII.GetBytes("first")), .Name = "first.txt"},
            New Email.EmailAttachment,
            New Email.EmailAttachment With {.Content = New MemoryStream(Encoding.ASCII.GetBytes("second"))}}
        ' The final True sends the body as HTML, which the text/html check below bears out.
        Email.Send("service@court.test", "clerk@court.test", lstrSubject, "<p>Two files</p>", lobjAttachments, True)
        Dim lstrMail As String = Arrived(lstrSubject)
        Assert.Contains("text/html", lstrMail)
        Assert.Equal("first", Attached(lstrMail, "first.txt"))
        ' The entry without a name is attached under the name "Attachment".
        Assert.Equal("second", Attached(lstrMail, "Attachment"))
        ' Only two attachment parts are counted, so the entry with no content was skipped, not
        ' sent empty.
        Assert.Equal(2, Regex.Matches(lstrMail, "content-disposition: attachment").Count)
    End Sub
End Class
