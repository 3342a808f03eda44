Imports System.IO
Imports System.Net.Mail
Imports System.Xml

''' <summary>
''' All members are Shared. Every send reads the SMTP server from the environment configuration
''' file.
''' </summary>
Public Class Email
    ''' <summary>
    ''' An enumeration used to get an email associated with specific AXWAY categories
    ''' </summary>
    Enum udtSupportType
        ''' <summary>
        ''' Technical
        ''' </summary>
        Technical = 1

        ''' <summary>
        ''' Development
        ''' </summary>
        Development = 2

        ''' <summary>
        ''' All
        ''' </summary>
        All = 3
    End Enum

    ''' <summary>
    ''' A class that stores name and content of an attachment for an email
    ''' </summary>
    Class EmailAttachment
        ''' <summary>
        ''' The content of the attachment 
        ''' </summary>
        Property Content As Stream = Nothing

        ''' <summary>
        ''' The name of the attachment
        ''' </summary>
        Property Name As String = ""
    End Class

    ''' <summary>
    ''' Send response back to caller
    ''' This procedure will send to specific Axway email based on the UDT
    ''' </summary>
    ''' <param name="astrFrom">From email address</param>
    ''' <param name="audtToSupportType">The support category whose addresses receive the email</param>
    ''' <param name="astrSubject">Subject</param>
    ''' <param name="astrBody">Body</param>
    ''' <param name="aobjAttachment">The file to be attached to the email</param>
    ''' <param name="astrAttachmentName">The name of the attachment. If 'aobjAttachment' is provided and this parameter is omitted then 
    ''' the name will be "Attachment"</param>
    ''' <param name="ablnIsBodyHTML">Specifies whether the STMP server expects the body of the email to have or not HTML tags</param>
    Public Shared Sub Send(ByVal astrFrom As String, ByVal audtToSupportType As udtSupportType, ByVal astrSubject As String, _
                                                                      ByVal astrBody As String, Optional ByVal aobjAttachment As Stream = Nothing, _
                                                                      Optional ByVal astrAttachmentName As String = "", Optional ByVal ablnIsBodyHTML As Boolean = False)
        ' The defaults stay empty when a node is absent, so the recipient strings can end up
        ' blank.
        Dim strAdminEmail As String = ""
        Dim strAdminEmailCC As String = ""
        Dim strDevSupportEmail As String = ""
        Dim strDevSupportEmailCC As String = ""
        Dim strTo As String
        Dim strCC As String
        Dim xmlDoc As New XmlDocument

        ' The file path depends on the MSCRUNDIR environment variable and the runtime environment
        ' name. A missing file makes Load throw before anything is sent.
        xmlDoc.Load(Environ("MSCRUNDIR") & "\" & ProgramExecution.GetRuntimeEnvironment() & "\ConfigFiles\Environment.Xml")

        If Not xmlDoc.DocumentElement.SelectSingleNode("AdminEmailAddress") Is Nothing Then
            strAdminEmail = xmlDoc.DocumentElement.SelectSingleNode("AdminEmailAddress").InnerText
        End If
        If Not xmlDoc.DocumentElement.SelectSingleNode("AdminEmailAddressCC") Is Nothing Then
            strAdminEmailCC = xmlDoc.DocumentElement.SelectSingleNode("AdminEmailAddressCC").InnerText
        End If
        If Not xmlDoc.DocumentElement.SelectSingleNode("DevSupportEmailAddress") Is Nothing Then
            strDevSupportEmail = xmlDoc.DocumentElement.SelectSingleNode("DevSupportEmailAddress").InnerText
        End If
        If Not xmlDoc.DocumentElement.SelectSingleNode("DevSupportEmailAddressCC") Is Nothing Then
            strDevSupportEmailCC = xmlDoc.DocumentElement.SelectSingleNode("DevSupportEmailAddressCC").InnerText
        End If
        If Not xmlDoc.DocumentElement.SelectSingleNode("Server") Is Nothing Then
            Dim strServer As String
            strServer = xmlDoc.DocumentElement.SelectSingleNode("Server").InnerText
        End If

        If audtToSupportType = udtSupportType.Technical Then
            strTo = strAdminEmail
            strCC = strAdminEmailCC
        ElseIf audtToSupportType = udtSupportType.Development Then
            strTo = strDevSupportEmail
            strCC = strDevSupportEmailCC
        Else
            ' Any value other than Technical or Development lands here, so both groups receive the
            ' mail. The separator is trimmed where a half is empty.
            strTo = (strAdminEmail & ";" & strDevSupportEmail).Trim(";"c)
            strCC = (strAdminEmailCC & ";" & strDevSupportEmailCC).Trim(";"c)
        End If

        ' The looked-up CC goes to the CC parameter; no BCC is set on this path.
        Send(astrFrom, strTo, astrSubject, astrBody, aobjAttachment, astrAttachmentName, ablnIsBodyHTML, strCC)
        xmlDoc = Nothing
    End Sub

    ''' <summary>
    ''' Send Email message
    ''' </summary>
    ''' <param name="astrFrom">From email address</param>
    ''' <param name="astrTo">To email address. To send the email to multiple recipients, specify all the recipients addresses and separate them by semicolon or comma</param>
    ''' <param name="astrSubject">Subject</param>
    ''' <param name="astrBody">Body</param>
    ''' <param name="aobjAttachment">The file to be attached to the email</param>
    ''' <param name="astrAttachmentName">The name of the attachment. If 'aobjAttachment' is provided and this parameter is omitted then 
    ''' the name will be "Attachment"</param>
    ''' <param name="ablnIsBodyHTML">Specifies whether the STMP server expects the body of the email to have or not HTML tags</param>
    ''' <param name="astrBCC">The address of the blind copy recipient</param>
    Public Shared Sub Send(ByVal astrFrom As String, ByVal astrTo As String, ByVal astrSubject As String, _
                                                                      ByVal astrBody As String, Optional ByVal aobjAttachment As Stream = Nothing, _
                                                                      Optional ByVal astrAttachmentName As String = "", Optional ByVal ablnIsBodyHTML As Boolean = False, _
                                                                      Optional ByVal astrCC As String = "", Optional ByVal astrBCC As String = "")
        ' A Nothing stream is still wrapped in a list; the list overload drops it later.
        Dim lobjEmailAttachment As New EmailAttachment

        lobjEmailAttachment.Content = aobjAttachment
        lobjEmailAttachment.Name = astrAttachmentName
        Dim lobjAttachments As New List(Of EmailAttachment)
        lobjAttachments.Add(lobjEmailAttachment)

        Send(astrFrom, astrTo, astrSubject, astrBody, lobjAttachments, ablnIsBodyHTML, astrCC, astrBCC)
    End Sub

    ''' <summary>
    ''' Send Email message
    ''' </summary>
    ''' <param name="astrFrom">From email address</param>
    ''' <param name="astrTo">To email address. To send the email to multiple recipients, specify all the recipients addresses and separate them by semicolon or comma</param>
    ''' <param name="astrSubject">Subject</param>
    ''' <param name="astrBody">Body</param>
    ''' <param name="aobjAttachments">A list of files to be attached to the email</param>
    ''' <param name="ablnIsBodyHTML">Specifies whether the STMP server expects the body of the email to have or not HTML tags</param>
    ''' <param name="astrBCC">The address of the blind copy recipient</param>
    Public Shared Sub Send(ByVal astrFrom As String, ByVal astrTo As String, ByVal astrSubject As String, _
                                                                      ByVal astrBody As String, ByVal aobjAttachments As List(Of EmailAttachment), _
                                                                      Optional ByVal ablnIsBodyHTML As Boolean = False, _
                                                                      Optional ByVal astrCC As String = "", Optional ByVal astrBCC As String = "")
        Dim lobjMailMsg As MailMessage
        Dim lstrSmtpServer As String
        Dim larrTo() As String
        Dim intI As Integer

        ' MailAddressCollection.Add parses comma-separated lists, so semicolons are normalised to
        ' commas before splitting and before CC/BCC are added.
        astrTo = astrTo.Replace(";", ",")
        astrCC = astrCC.Replace(";", ",")
        astrBCC = astrBCC.Replace(";", ",")

        'split the recipients string into an array
        larrTo = Split(astrTo, ",")

        'create the message object and add the first required recipient
        lobjMailMsg = New MailMessage(astrFrom, larrTo(0))

        'add additional recipients if applicable
        For intI = 1 To UBound(larrTo)
            If larrTo(intI).Length > 0 Then
                lobjMailMsg.To.Add(larrTo(intI))
            End If
        Next

        'open environ xmlfile
        Dim xmlDoc As New XmlDocument
        ' The configuration is reloaded on every send, so edits to Environment.Xml apply without a
        ' restart.
        xmlDoc.Load(Environ("MSCRUNDIR") & "\" & ProgramExecution.GetRuntimeEnvironment() & "\ConfigFiles\Environment.Xml")

        'get SMTP server xml attribute based on current runtime environment
        lstrSmtpServer = xmlDoc.DocumentElement.SelectSingleNode("SMTPServer").InnerText

        'add cc recipients if applicable
        If Len(astrCC) > 0 Then
            lobjMailMsg.CC.Add(astrCC)
        End If

        'add bcc recipients if applicable
        If Len(astrBCC) > 0 Then
            lobjMailMsg.Bcc.Add(astrBCC)
        End If

        'assign subject and body
        lobjMailMsg.Subject = astrSubject
        lobjMailMsg.Body = astrBody
        lobjMailMsg.IsBodyHtml = ablnIsBodyHTML

        'add attachments if applicable
        If Not aobjAttachments Is Nothing Then
            For Each lobjEmailAttachment As EmailAttachment In aobjAttachments
                ' Entries without content are ignored, so the single-attachment overload sends no
                ' attachment when no stream is given.
                If Not lobjEmailAttachment.Content Is Nothing Then
                    If lobjEmailAttachment.Name.Length = 0 Then
                        ' This writes the default name back into the caller's EmailAttachment
                        ' object.
                        lobjEmailAttachment.Name = "Attachment"
                    End If

                    ' Rewind, because a caller that just wrote into the stream leaves it
                    ' positioned at the end, and the attachment is read from the current position.
                    ' The stream must therefore be seekable.
                    lobjEmailAttachment.Content.Position = 0
                    Dim lobjAttachment As New Net.Mail.Attachment(lobjEmailAttachment.Content, lobjEmailAttachment.Name)
                    lobjMailMsg.Attachments.Add(lobjAttachment)
                End If
            Next
        End If

        'create smtpClient object, load server name, send the message
        Using Smtp_Client As New SmtpClient
            Smtp_Client.Host = lstrSmtpServer
            ' The message is never disposed here, so attachment streams stay open for the caller to
            ' close. The client is disposed, which ends its connection to the server.
            Smtp_Client.Send(lobjMailMsg)
        End Using

        lobjMailMsg = Nothing
    End Sub
End Class
