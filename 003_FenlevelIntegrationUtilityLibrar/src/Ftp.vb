' Moves files to and from FTP servers with FtpWebRequest: listing, download, upload and delete,
' each in a plain form and an SSL form that can carry a client certificate. Host/folder/file
' overloads build an ftp URI from their parts, picking "." or "/" as the separator and keeping a
' closing quote, then call the URI overloads. Uploads check for an existing file through the
' listing methods and delete it first. PutFile sends record-format uploads through the Windows ftp
' client using a generated script, and PutFileSecure retries failed attempts. The secure download
' and listing methods install ValidateCertificate as the process-wide server certificate callback
' before they connect.
Imports System.IO
Imports System.Net
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Security

''' <summary>
''' All members are Shared and the class has no fields; each call builds its own credentials and
''' request from its arguments.
''' </summary>
Public Class Ftp

#Region "GET Methods"

	''' <summary>
	''' Passes the list it returns to DoDir with the filters, an empty relative path, SSL off and no
	''' certificate; the filter arguments default to empty strings.
	''' </summary>
	Public Shared Function GetDirectoryListing(ByVal aobjUri As Uri,
 ByVal astrUser As String,
 ByVal astrPassword As String,
 Optional ByVal ablnProcessSubdirectories As Boolean = False,
 Optional ByVal astrFilePrefix As String = "",
 Optional ByVal astrFileExtension As String = "",
 Optional ByVal astrFolderPrefix As String = "",
 Optional ByVal astrFileNameContains As String = "") As List(Of FileInfo)

		Dim lstFiles As New List(Of FileInfo)

		DoDir(aobjUri.OriginalString, astrUser, astrPassword, ablnProcessSubdirectories, "", astrFilePrefix, astrFileExtension, astrFolderPrefix, lstFiles, False, astrFileNameContains, Nothing)

		Return lstFiles

	End Function

	''' <summary>
	''' Downloads the whole file into memory over plain FTP and returns the MemoryStream for the
	''' caller to own and dispose. Only ftp-scheme URIs are accepted, and a server error surfaces as
	''' an exception from GetResponse.
	''' </summary>
	Public Shared Function GetFile(ByVal aobjUri As Uri,
 ByVal astrUser As String,
 ByVal astrPassword As String) As MemoryStream

		Dim objCredentials As New NetworkCredential(astrUser, astrPassword)
		Dim objFileDataStream As MemoryStream
		' With 2047 as the upper bound the buffer holds 2048 bytes, and each Read returns up to
		' that many.
		Dim bytBuffer As Byte() = New Byte(2047) {}
		Dim intLength As Integer = 0
		Dim objResponseStream As Stream
		Dim objResponse As FtpWebResponse
		Dim objRequest As FtpWebRequest

		If aobjUri.Scheme <> System.Uri.UriSchemeFtp Then
			Throw New Exception("Must be FTP uri")
		End If

		objRequest = DirectCast(WebRequest.Create(aobjUri), FtpWebRequest)
		objRequest.Credentials = objCredentials
		objRequest.KeepAlive = False
		' UseBinary False asks for ASCII transfer mode, in which line endings may be translated in
		' transit.
		objRequest.UseBinary = False
		objRequest.Method = WebRequestMethods.Ftp.DownloadFile

		objResponse = DirectCast(objRequest.GetResponse(), FtpWebResponse)
		objResponseStream = objResponse.GetResponseStream()

		objFileDataStream = New MemoryStream
		' The loop ends only after a zero-length read, and writing that empty chunk changes
		' nothing. The response is closed even when a read fails.
		Try
			Do
				intLength = objResponseStream.Read(bytBuffer, 0, bytBuffer.Length)
				objFileDataStream.Write(bytBuffer, 0, intLength)
			Loop While intLength <> 0
		Finally
			objResponseStream.Close()
			objResponse.Close()
		End Try

		objFileDataStream.Flush()
		objResponseStream.Dispose()

		' Rewinds the stream so the caller reads from the first byte rather than from the end left
		' by the writes.
		objFileDataStream.Position = 0
		Return objFileDataStream

	End Function

	''' <summary>
	''' Builds the remote path from its parts. Example: folder "out/data" and file "x.txt" has no
	''' dot in the folder, so "/" joins them into "out/data/x.txt"; folder "'A.B'" and file "C"
	''' gives "'A.B.C'".
	''' </summary>
	Public Shared Function GetFileSecure(ByVal astrFromHost As String, ByVal astrFromFolder As String, ByVal astrFileName As String,
 ByVal astrUser As String,
 ByVal astrPassword As String,
 ByRef aobjCertificate As X509Certificate2) As MemoryStream

		Dim strDelimiter As String
		Dim strFromFolder As String

		' A dot anywhere in the folder switches the separator to "."; otherwise "/" is used.
		If astrFromFolder.Contains(".") Then
			strDelimiter = "."
		Else
			strDelimiter = "/"
		End If

		If astrFromFolder.Contains("'") Then
			' Treats the quote as the folder's last character: that character is dropped and put
			' back after the file name, so the name ends up inside the quotes.
			strFromFolder = Mid(astrFromFolder, 1, Len(astrFromFolder) - 1) & strDelimiter & astrFileName & "'"
		Else
			strFromFolder = astrFromFolder & strDelimiter & astrFileName
		End If

		Return GetFileSecure(New Uri("ftp://" & astrFromHost & "/" & strFromFolder), astrUser, astrPassword, aobjCertificate)

	End Function

	''' <summary>
	''' Same download as GetFile but over SSL, with the client certificate attached only when one is
	''' given.
	''' </summary>
	Public Shared Function GetFileSecure(ByVal aobjUri As Uri,
 ByVal astrUser As String,
 ByVal astrPassword As String,
 ByRef aobjCertificate As X509Certificate2) As MemoryStream

		Dim objCredentials As New NetworkCredential(astrUser, astrPassword)
		Dim objFileDataStream As MemoryStream
		Dim bytBuffer As Byte() = New Byte(2047) {}
		Dim intLength As Integer = 0
		Dim objResponseStream As Stream
		Dim objResponse As FtpWebResponse
		Dim objRequest As FtpWebRequest
		Dim objCertCol As X509CertificateCollection

		If aobjUri.Scheme <> System.Uri.UriSchemeFtp Then
			Throw New Exception("Must be FTP uri")
		End If

		' The callback is set on ServicePointManager, so it applies to every later TLS connection
		' the process makes through it, not just this request.
		ServicePointManager.ServerCertificateValidationCallback = AddressOf ValidateCertificate

		objRequest = DirectCast(WebRequest.Create(aobjUri), FtpWebRequest)
		objRequest.Credentials = objCredentials
		objRequest.KeepAlive = False
		objRequest.UseBinary = False
		objRequest.Method = WebRequestMethods.Ftp.DownloadFile
		objRequest.EnableSsl = True

		' Without a certificate the request still uses SSL and authenticates with the user name
		' and password alone.
		If aobjCertificate IsNot Nothing Then
			objCertCol = New X509CertificateCollection()
			objCertCol.Add(aobjCertificate)
			objRequest.ClientCertificates = objCertCol
		End If

		objResponse = DirectCast(objRequest.GetResponse(), FtpWebResponse)
		objResponseStream = objResponse.GetResponseStream()

		objFileDataStream = New MemoryStream
		Try
			Do
				intLength = objResponseStream.Read(bytBuffer, 0, bytBuffer.Length)
				objFileDataStream.Write(bytBuffer, 0, intLength)
			Loop While intLength <> 0
		Finally
			objResponseStream.Close()
			objResponse.Close()
		End Try

		objFileDataStream.Flush()
		objResponseStream.Dispose()

		objFileDataStream.Position = 0
		Return objFileDataStream

	End Function

	''' <summary>
	''' Streams the download straight to a local file instead of memory, over SSL and with the
	''' optional client certificate.
	''' </summary>
	Public Shared Sub GetFileSecure(ByVal aobjFromUri As Uri,
 ByVal astrOutputPath As String,
 ByVal astrUser As String,
 ByVal astrPassword As String,
 Optional ByRef aobjCertificate As X509Certificate2 = Nothing,
 Optional ByVal ablnAllowOverwrite As Boolean = False)

		Dim objCredentials As New NetworkCredential(astrUser, astrPassword)
		Dim bytBuffer As Byte() = New Byte(4096) {}
		Dim intLength As Integer = 0
		Dim objResponseStream As Stream
		Dim objResponse As FtpWebResponse
		Dim objRequest As FtpWebRequest
		Dim objCertCol As X509CertificateCollection
		Dim objFileDataStream As FileStream

		If aobjFromUri.Scheme <> System.Uri.UriSchemeFtp Then
			Throw New Exception("Must be FTP uri")
		End If

		ServicePointManager.ServerCertificateValidationCallback = AddressOf ValidateCertificate

		' Dir returns an empty string when no normal file matches, so a non-empty result means the
		' output file exists; it is removed only when overwrite is allowed.
		If Dir(astrOutputPath, FileAttribute.Normal).Length > 0 Then
			If ablnAllowOverwrite = True Then
				Kill(astrOutputPath)
			Else
				Throw New Exception("Output file already exists and canot be overwritten.")
			End If
		End If

		objRequest = DirectCast(WebRequest.Create(aobjFromUri), FtpWebRequest)
		objRequest.Credentials = objCredentials
		objRequest.KeepAlive = False
		objRequest.UseBinary = False
		objRequest.Method = WebRequestMethods.Ftp.DownloadFile
		objRequest.EnableSsl = True

		If aobjCertificate IsNot Nothing Then
			objCertCol = New X509CertificateCollection()
			objCertCol.Add(aobjCertificate)
			objRequest.ClientCertificates = objCertCol
		End If

		objResponse = DirectCast(objRequest.GetResponse(), FtpWebResponse)
		objResponseStream = objResponse.GetResponseStream()

		' The local file is created once the server has answered, so a refused login or a missing
		' file leaves none behind.
		objFileDataStream = New FileStream(astrOutputPath, FileMode.CreateNew)

		' Reading once before the loop and again at its end means a zero-length read, which marks
		' the end of the response, stops the writes at once.
		intLength = objResponseStream.Read(bytBuffer, 0, 4096)
		Do While intLength > 0
			objFileDataStream.Write(bytBuffer, 0, intLength)
			intLength = objResponseStream.Read(bytBuffer, 0, 4096)
		Loop

		' Flushes and closes the local file before the FTP response is closed.
		objFileDataStream.Flush()
		objFileDataStream.Close()
		objResponseStream.Close()
		objResponse.Close()
		objResponseStream.Dispose()

	End Sub

	''' <summary>
	''' Accepts the server certificate only when SslPolicyErrors is None; a name mismatch, an
	''' untrusted chain or a missing certificate makes the TLS handshake fail.
	''' </summary>
	Private Shared Function ValidateCertificate(ByVal sender As Object,
 ByVal certificate As X509Certificate,
 ByVal chain As X509Chain,
 ByVal sslPolicyErrors As SslPolicyErrors) As Boolean

		If sslPolicyErrors = SslPolicyErrors.None Then Return True
		Return False

	End Function

#End Region

#Region "Delete Unsecure Methods"

	''' <summary>
	''' Deletes one file over plain FTP. A missing file or a refused delete surfaces as a
	''' WebException from GetResponse, and PutFile ignores it when its message contains "not found".
	''' </summary>
	Public Shared Sub DeleteFile(ByVal aobjUri As Uri,
 ByVal astrUser As String,
 ByVal astrPassword As String)

		Dim objCredentials As New NetworkCredential(astrUser, astrPassword)
		Dim objRequest As FtpWebRequest
		Dim objResponse As FtpWebResponse

		If aobjUri.Scheme <> System.Uri.UriSchemeFtp Then
			Throw New Exception("Must be FTP uri")
		End If

		objRequest = DirectCast(WebRequest.Create(aobjUri), FtpWebRequest)
		objRequest.Credentials = objCredentials
		objRequest.Method = WebRequestMethods.Ftp.DeleteFile

		objResponse = DirectCast(objRequest.GetResponse(), FtpWebResponse)
		objResponse.Close()

	End Sub

#End Region

#Region "Put Unsecure Methods"

	''' <summary>
	''' Uploads the memory stream from its start over plain FTP in ASCII mode. PutFile does the
	''' overwrite check before calling this.
	''' </summary>
	Private Shared Sub PutFileUnsecure(ByVal aobjUri As Uri, ByVal aobjFileMemStream As MemoryStream, ByVal astrUser As String,
 ByVal astrPassword As String,
 ByVal ablnAllowOverwrite As Boolean)
		Dim objCredentials As New NetworkCredential(astrUser, astrPassword)
		Dim objStream As Stream
		Dim bytBuffer As Byte() = New Byte(2047) {}
		Dim intLength As Integer = 0
		Dim objResponse As FtpWebResponse
		Dim objRequest As FtpWebRequest

		If aobjUri.Scheme <> System.Uri.UriSchemeFtp Then
			Throw New Exception("Must be FTP uri")
		End If

		objRequest = DirectCast(WebRequest.Create(aobjUri), FtpWebRequest)
		objRequest.Credentials = objCredentials
		objRequest.KeepAlive = False
		objRequest.UseBinary = False
		objRequest.Method = WebRequestMethods.Ftp.UploadFile
		objRequest.EnableSsl = False

		objStream = objRequest.GetRequestStream()
		aobjFileMemStream.Position = 0

		' The final zero-length read writes nothing and ends the loop.
		Do
			intLength = aobjFileMemStream.Read(bytBuffer, 0, bytBuffer.Length)
			objStream.Write(bytBuffer, 0, intLength)
		Loop While intLength <> 0

		' Closing the request stream finishes the upload, and GetResponse then returns the
		' server's final reply or throws if the transfer was refused.
		objStream.Close()

		objResponse = DirectCast(objRequest.GetResponse(), FtpWebResponse)
		objResponse.Close()

	End Sub

	Public Shared Sub PutFile(ByVal aobjUri As Uri, ByVal aobjFileMemStream As MemoryStream, ByVal astrUser As String,
 ByVal astrPassword As String,
 ByVal ablnAllowOverwrite As Boolean,
 Optional ByVal astrRecForm As String = "",
 Optional ByVal aintLogicalRecordLength As Integer = 0)

		Dim strScript As String
		' A GUID names the data file, its .txt script and its .bat wrapper, so concurrent calls do
		' not collide in the shared temp folder.
		Dim strTempFile As String = "FTP_" & Guid.NewGuid.ToString
		' The temp and log folders sit under the FENLEVELRunDir environment variable, followed by
		' the runtime-environment name.
		Dim strTempDir As String = Environ("FENLEVELRunDir") & "\" & ProgramExecution.GetRuntimeEnvironment() & "\AppFiles\Temp"
		Dim strResults As String
		Dim strBatchFile As String
		Dim objProcess As Process
		Dim objProcessStartInfo As ProcessStartInfo
		Dim strBatchResult As String
		Dim objResults As List(Of FileInfo)
		Dim objStreamReaderStdOutput As StreamReader
		Dim objStreamReaderStdError As StreamReader
		' The log name is the remote path without its leading slash, passed through CleanFileName,
		' plus a timestamp; "/out/x.txt" contributes "outx.txt".
		Dim strLogPath As String = Environ("FENLEVELRunDir") & "\" & ProgramExecution.GetRuntimeEnvironment() & "\Logs\" &
			"FTP_" & Ftp.CleanFileName(Mid(aobjUri.LocalPath, 2)) & "_" &
			Format(Now, "yyyy-MM-dd_HH-mm-ss") & ".log"

		' RecForm and LogicalRecordLength must be given together or both left out, and only the
		' pair selects the scripted upload.
		If astrRecForm.Length = 0 And aintLogicalRecordLength <> 0 Then Throw New Exception("RecForm required if LogicalRecordLength specified")
		If astrRecForm.Length <> 0 And aintLogicalRecordLength = 0 Then Throw New Exception("LogicalRecordLength required if RecForm specified")

		' Check to see if file can be overwritten
		If ablnAllowOverwrite = False Then
			' A listing with any entries means the target exists, so the refusal is thrown. That
			' exception falls into the Catch and is rethrown because its message lacks "file not
			' found"; only an error containing that text counts as the file being absent.
			Try
				objResults = GetDirectoryListing(aobjUri, astrUser, astrPassword)
				If objResults.Count > 0 Then
					Throw New Exception("Existing file cannot be overwritten: " & aobjUri.OriginalString)
				End If
			Catch ex As Exception
				If Not ex.Message.Contains("file not found") Then
					Throw ex
				End If
			End Try
		End If

		' Without a record format the upload goes straight through FtpWebRequest, and the date
		' check at the end is not reached.
		If astrRecForm.Length = 0 Then
			PutFileUnsecure(aobjUri, aobjFileMemStream, astrUser, astrPassword, ablnAllowOverwrite)
			Exit Sub
		End If

		' Delete the file if overwrite is allowed
		Try
			' Runs whether or not overwrite is allowed. When it is not, the check above has
			' already found no file, so a "not found" error is expected here and ignored.
			DeleteFile(aobjUri, astrUser, astrPassword)
		Catch ex As Exception
			If Not ex.Message.Contains("not found") Then
				Throw ex
			End If
		End Try

		' The temp files hold the password, so they are deleted whatever happens from here on.
		Try
			' Write the file stream to disk
			FileSystem.SaveFile(New Uri(strTempDir & "\" & strTempFile), aobjFileMemStream, True)

			' Create the FTP Script to execute
			strScript = "OPEN " & aobjUri.Host & " " & aobjUri.Port & vbCrLf &
				astrUser & vbCrLf &
				astrPassword & vbCrLf &
				"LITERAL SITE LRECL=" & aintLogicalRecordLength & " RECFM=" & astrRecForm & vbCrLf &
				"PUT " & strTempDir & "\" & strTempFile & " " & Mid(aobjUri.LocalPath & vbCrLf, 2) &
				"Bye"
			' The script drives the Windows ftp client in order: OPEN with host and port, user
			' name, password, a raw SITE command setting LRECL and RECFM, PUT of the temp file to
			' the remote path, then Bye. Mid(LocalPath & vbCrLf, 2) drops the leading slash, so
			' "/MY.DATA" becomes "MY.DATA" followed by the line break before Bye.
			FileSystem.SaveFile(New Uri(strTempDir & "\" & strTempFile & ".txt"), strScript, True)

			' The -s: switch makes ftp read its commands from the script file, and cmd.exe runs
			' this one-line batch wrapper.
			strBatchFile = "FTP -s:" & strTempDir & "\" & strTempFile & ".txt"
			FileSystem.SaveFile(New Uri(strTempDir & "\" & strTempFile & ".bat"), strBatchFile, True)

			objProcess = New Process
			objProcessStartInfo = New ProcessStartInfo
			objProcessStartInfo.WindowStyle = ProcessWindowStyle.Hidden
			objProcessStartInfo.FileName = "cmd.exe"
			' /c makes cmd.exe exit once the batch file finishes, which lets WaitForExit return.
			objProcessStartInfo.Arguments = "/c " & strTempDir & "\" & strTempFile & ".bat"
			objProcessStartInfo.RedirectStandardOutput = True
			objProcessStartInfo.RedirectStandardError = True
			' Output redirection needs UseShellExecute set to False.
			objProcessStartInfo.UseShellExecute = False

			objProcess.StartInfo = objProcessStartInfo
			objProcess.Start()

			' Both outputs are read while the client runs, so it never waits on a full pipe.
			objStreamReaderStdOutput = objProcess.StandardOutput
			objStreamReaderStdError = objProcess.StandardError
			Dim objStdErrorText As Threading.Tasks.Task(Of String) = objStreamReaderStdError.ReadToEndAsync()
			strBatchResult = "STD_OUT:" & vbCrLf & objStreamReaderStdOutput.ReadToEnd() & vbCrLf & "STD_ERR:" & vbCrLf & objStdErrorText.Result
			objProcess.WaitForExit()
			' The client's combined output only goes to the log. Its text and exit code are not
			' examined, so success is judged by the listing below.
			File.WriteAllText(strLogPath, strBatchResult)
			objStreamReaderStdError.Close()
			objStreamReaderStdOutput.Close()
			objProcess.Close()

		Finally
			' Delete the temp files
			File.Delete(strTempDir & "\" & strTempFile & ".bat")
			File.Delete(strTempDir & "\" & strTempFile & ".txt")
			File.Delete(strTempDir & "\" & strTempFile)
		End Try

		' Check to see if the file was put as expected
		objResults = GetDirectoryListing(aobjUri, astrUser, astrPassword)
		' The upload is accepted only when the listing returns an entry and the first entry's
		' ModifiedDate falls on today's local date. An empty listing or an earlier date throws
		' "Put Failed." with the reason.
		If objResults.Count = 0 Then
			strResults = "Count = 0"
		ElseIf Format(objResults.First.ModifiedDate, "yyyy-MM-dd") <> Format(Now, "yyyy-MM-dd") Then
			strResults = "File modified date not equal todays date:  " & Format(objResults.First.ModifiedDate, "yyyy-MM-dd")
		Else
			strResults = ""
		End If

		If objResults.Count = 0 OrElse Format(objResults.First.ModifiedDate, "yyyy-MM-dd") <> Format(Now, "yyyy-MM-dd") Then Throw New Exception("Put Failed. " & strResults)

	End Sub

	''' <summary>
	''' Removes each listed punctuation mark and every space so the result can sit in a log file
	''' name. Characters not in the list, such as letters, digits, dots, hyphens and underscores,
	''' pass through unchanged; "a/b (1).txt" becomes "ab1.txt".
	''' </summary>
	Private Shared Function CleanFileName(ByVal astrFileName As String) As String
		Return Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(
			Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(
			Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(astrFileName, "'", ""),
			";", ""),
			":", ""),
			",", ""),
			"*", ""),
			"/", ""),
			"}", ""),
			"{", ""),
			")", ""),
			"(", ""),
			"[", ""),
			"]", ""),
			"|", ""),
			"\", ""),
			"&", ""),
			"^", ""),
			"%", ""),
			"$", ""),
			"#", ""),
			"@", ""),
			"!", ""),
			"<", ""),
			">", ""),
			"?", ""),
			"+", ""),
			"=", ""),
			"~", ""),
			"`", ""),
			" ", "").Trim()
	End Function

#End Region

#Region "Put Secure Methods"

	''' <summary>
	''' Splits the URI path into a folder and a file name and passes them to the host/folder/file
	''' overload. Paths containing a quote or more than one dot are refused. Example:
	''' "/out/data/x.txt" splits on "." into two parts (upper bound 1, allowed), then on "/" into
	''' "", "out", "data", "x.txt"; empty parts are skipped, giving folder "out/data" and file
	''' "x.txt".
	''' </summary>
	Public Shared Sub PutFileSecure(ByVal aobjUri As Uri, ByVal aobjFileMemStream As MemoryStream, ByVal astrUser As String,
 ByVal astrPassword As String,
 ByVal ablnAllowOverwrite As Boolean,
 ByRef aobjCertificate As X509Certificate2)

		' Authority keeps a non-default port, such as host:2121, so the port carries over into the
		' rebuilt URI.
		Dim strToHost As String = aobjUri.Authority
		Dim strToPath As String = aobjUri.LocalPath
		Dim strFolder As String = ""
		Dim strToFileName As String
		Dim arrPath() As String
		Dim intI As Integer

		If strToPath.Contains("'") Then Throw New Exception("Use PutFileSecure with Host, Folder and File Name parameters for paths requiring single quotes")

		arrPath = Split(strToPath, ".")
		If UBound(arrPath) > 1 Then Throw New Exception("Use PutFileSecure with Host, Folder and File Name parameters for paths using dot (.) as a delimiter.")

		arrPath = Split(strToPath, "/")
		For intI = 0 To UBound(arrPath) - 1
			If Trim(arrPath(intI)).Length > 0 Then
				strFolder &= "/" & arrPath(intI)
			End If
		Next

		' Drops the leading slash left by the join.
		strFolder = Mid(strFolder, 2)
		strToFileName = arrPath(UBound(arrPath))

		PutFileSecure(strToHost, strFolder, strToFileName, aobjFileMemStream, astrUser, astrPassword, ablnAllowOverwrite, aobjCertificate)

	End Sub

	''' <summary>
	''' Public entry point that starts the retry counter at zero.
	''' </summary>
	Public Shared Sub PutFileSecure(ByVal astrToHost As String, ByVal astrToFolder As String, ByVal astrToFileName As String,
 ByVal aobjFileMemStream As MemoryStream,
 ByVal astrUser As String,
 ByVal astrPassword As String,
 ByVal ablnAllowOverwrite As Boolean,
 ByRef aobjCertificate As X509Certificate2)
		PutFileSecure(astrToHost, astrToFolder, astrToFileName, aobjFileMemStream, astrUser, astrPassword,
		 ablnAllowOverwrite, aobjCertificate, 0)
	End Sub

	''' <summary>
	''' Makes one upload attempt over SSL with a required client certificate. strLastMethodExecuted
	''' records the last step that completed, so the final error can say where the attempt stopped.
	''' </summary>
	Private Shared Sub PutFileSecure(ByVal astrToHost As String, ByVal astrToFolder As String, ByVal astrToFileName As String,
 ByVal aobjFileMemStream As MemoryStream,
 ByVal astrUser As String,
 ByVal astrPassword As String,
 ByVal ablnAllowOverwrite As Boolean,
 ByRef aobjCertificate As X509Certificate2,
 ByVal aintRetryCount As Integer)

		Dim objCertCol As X509CertificateCollection
		Dim strDelimiter As String
		Dim strTargetFolder As String
		Dim objUri As Uri
		Dim strURI As String
		Dim objCredentials As NetworkCredential
		Dim objStream As Stream
		Dim bytBuffer As Byte() = New Byte(2047) {}
		Dim intLength As Integer = 0
		Dim objResponse As FtpWebResponse
		Dim objRequest As FtpWebRequest
		Dim objResults As List(Of FileInfo)
		Dim strLastMethodExecuted As String = "Start"

		Try
			objCredentials = New NetworkCredential(astrUser, astrPassword)

			strLastMethodExecuted = "Declarations"

			' Get Destination FullPath (if necessary, use singlequotes when directory separator is "."
			If astrToFolder.Contains(".") Then
				strDelimiter = "."
			Else
				strDelimiter = "/"
			End If
			' Uses the same path rule as the secure download: folder "out/data" with "x.txt" gives
			' "out/data/x.txt", and for a folder ending in a quote the name goes inside the
			' quotes.
			If astrToFolder.Contains("'") Then
				strTargetFolder = Mid(astrToFolder, 1, Len(astrToFolder) - 1) & strDelimiter & astrToFileName & "'"
			Else
				strTargetFolder = astrToFolder & strDelimiter & astrToFileName
			End If

			strLastMethodExecuted = "ToFolder"

			' Create the File in the ToDirectory
			strURI = "ftp://" & astrToHost & "/" & strTargetFolder
			objUri = New Uri(strURI)

			strLastMethodExecuted = "New URI"

			' Check to see if file can be overwritten
			If ablnAllowOverwrite = False Then
				Try
					' Uses the secure listing. A refusal rethrown here also reaches the outer
					' Catch, so it is retried like any other failure before it surfaces.
					objResults = GetDirectoryListingSecure(objUri, astrUser, astrPassword, aobjCertificate)
					If objResults.Count > 0 Then
						Throw New Exception("Existing file cannot be overwritten: " & objUri.OriginalString)
					End If
				Catch ex As Exception
					If Not ex.Message.Contains("file not found") Then
						Throw ex
					End If
				End Try
			End If

			strLastMethodExecuted = "If Overwrite"

			' delete destination file is overwrite is allowed
			Try
				' Runs even when overwrite is not allowed; in that case the listing found nothing,
				' and the "not found" error is ignored.
				DeleteFileSecure(objUri, astrUser, astrPassword, aobjCertificate)
			Catch ex As Exception
				If Not ex.Message.Contains("not found") Then
					Throw ex
				End If
			End Try

			strLastMethodExecuted = "If already there"

			objRequest = DirectCast(WebRequest.Create(objUri), FtpWebRequest)
			strLastMethodExecuted = "New Request"

			objRequest.Credentials = objCredentials
			strLastMethodExecuted = "Credentials"

			' The certificate is checked only here, after the listing and delete above have
			' already needed it themselves.
			If aobjCertificate Is Nothing Then Throw New Exception("Certificate Required")
			strLastMethodExecuted = "Cert Nothing Error"

			objRequest.EnableSsl = True
			strLastMethodExecuted = "Enable SSL"

			objCertCol = New X509CertificateCollection()
			strLastMethodExecuted = "New X509"

			objCertCol.Add(aobjCertificate)
			strLastMethodExecuted = "CertCol Add"

			objRequest.ClientCertificates = objCertCol
			strLastMethodExecuted = "ClientCerts"

			objRequest.KeepAlive = False
			strLastMethodExecuted = "KeepAlive"

			objRequest.UseBinary = False
			strLastMethodExecuted = "UseBinary"

			objRequest.Method = WebRequestMethods.Ftp.UploadFile
			strLastMethodExecuted = "Method"

			objStream = objRequest.GetRequestStream()
			strLastMethodExecuted = "GetRequestStream"

			' The request stream is closed even when a read or write fails.
			Try
				' Rewinding here lets every retry resend the whole stream from its start.
				aobjFileMemStream.Position = 0
				strLastMethodExecuted = "Position = 0"

				Do
					intLength = aobjFileMemStream.Read(bytBuffer, 0, bytBuffer.Length)
					strLastMethodExecuted = "Do Read"

					objStream.Write(bytBuffer, 0, intLength)
					strLastMethodExecuted = "Do Write"
				Loop While intLength <> 0
				strLastMethodExecuted = "Loop Until"

			Finally
				objStream.Close()
			End Try
			strLastMethodExecuted = "Stream Close"

			objResponse = DirectCast(objRequest.GetResponse(), FtpWebResponse)
			strLastMethodExecuted = "GetResponse"
			objResponse.Close()

		Catch ex As Exception
			' Attempts run with counts 0, 1 and 2 and a ten-second pause before each retry, so
			' there are at most three. Only the third failure is wrapped with the step name and
			' inner message, and that exception passes back out through the earlier attempts'
			' Catch blocks unchanged.
			If aintRetryCount < 2 Then
				Threading.Thread.Sleep(10000)
				PutFileSecure(astrToHost, astrToFolder, astrToFileName, aobjFileMemStream, astrUser, astrPassword,
				 ablnAllowOverwrite, aobjCertificate, aintRetryCount + 1)
			Else
				Dim strMsg As String = ""
				If ex.InnerException IsNot Nothing Then
					strMsg = ex.InnerException.Message
				End If
				Throw New Exception(ex.Message & "(" & strLastMethodExecuted & ": " & strMsg & ") ")
			End If
		End Try

	End Sub

#End Region

#Region "GetSecure Methods"

	''' <summary>
	''' Requires a certificate and installs the validation callback, then hands DoDir the list it
	''' returns, with SSL on and the certificate.
	''' </summary>
	Public Shared Function GetDirectoryListingSecure(ByVal aobjUri As Uri,
	 ByVal astrUser As String,
	 ByVal astrPassword As String,
	 ByRef aobjCertificate As X509Certificate2,
	 Optional ByVal ablnProcessSubdirectories As Boolean = False,
	 Optional ByVal astrFilePrefix As String = "",
	 Optional ByVal astrFileExtension As String = "",
	 Optional ByVal astrFolderPrefix As String = "",
	 Optional ByVal astrFileNameContains As String = "") As List(Of FileInfo)

		Dim lstFiles As New List(Of FileInfo)

		ServicePointManager.ServerCertificateValidationCallback = AddressOf ValidateCertificate

		If aobjCertificate Is Nothing Then Throw New Exception("Certificate Required")

		DoDir(aobjUri.OriginalString, astrUser, astrPassword, ablnProcessSubdirectories, "", astrFilePrefix,
		 astrFileExtension, astrFolderPrefix, lstFiles, True, astrFileNameContains, aobjCertificate)

		Return lstFiles

	End Function

	''' <summary>
	''' With the default empty file name the built path ends in the separator, so "out/data" becomes
	''' "out/data/" and a quoted "'A.B'" becomes "'A.B.'".
	''' </summary>
	Public Shared Function GetDirectoryListingSecure(ByVal astrFromHost As String, ByVal astrFromFolder As String, ByVal astrUser As String,
 ByVal astrPassword As String,
 ByRef aobjCertificate As X509Certificate2,
 Optional ByVal astrFileName As String = "",
 Optional ByVal ablnProcessSubdirectories As Boolean = False,
 Optional ByVal astrFilePrefix As String = "",
 Optional ByVal astrFileExtension As String = "",
 Optional ByVal astrFolderPrefix As String = "",
 Optional ByVal astrFileNameContains As String = "") As List(Of FileInfo)

		Dim strDelimiter As String
		Dim strFromFolder As String
		Dim strPath As String

		If astrFromFolder.Contains(".") Then
			strDelimiter = "."
		Else
			strDelimiter = "/"
		End If

		If astrFromFolder.Contains("'") Then
			strFromFolder = Mid(astrFromFolder, 1, Len(astrFromFolder) - 1) & strDelimiter & astrFileName & "'"
		Else
			strFromFolder = astrFromFolder & strDelimiter & astrFileName
		End If

		strPath = strFromFolder

		Return GetDirectoryListingSecure(New Uri("ftp://" & astrFromHost & "/" & strPath), astrUser, astrPassword, aobjCertificate,
		  ablnProcessSubdirectories, astrFilePrefix, astrFileExtension, astrFolderPrefix, astrFileNameContains)

	End Function

	''' <summary>
	''' Builds the path with the same dot and quote rules as the other host/folder overloads, then
	''' deletes through the URI overload.
	''' </summary>
	Public Shared Sub DeleteFileSecure(ByVal astrHost As String, ByVal astrFolder As String, ByVal astrFileName As String,
 ByVal astrUser As String,
 ByVal astrPassword As String,
 ByRef aobjCertificate As X509Certificate2)

		Dim strDelimiter As String
		Dim strFromFolder As String

		If astrFolder.Contains(".") Then
			strDelimiter = "."
		Else
			strDelimiter = "/"
		End If

		If astrFolder.Contains("'") Then
			strFromFolder = Mid(astrFolder, 1, Len(astrFolder) - 1) & strDelimiter & astrFileName & "'"
		Else
			strFromFolder = astrFolder & strDelimiter & astrFileName
		End If

		DeleteFileSecure(New Uri("ftp://" & astrHost & "/" & strFromFolder), astrUser, astrPassword, aobjCertificate)

	End Sub

	''' <summary>
	''' Deletes over SSL and requires a client certificate. It does not install the validation
	''' callback itself, so whichever callback the process already holds applies.
	''' </summary>
	Public Shared Sub DeleteFileSecure(ByVal aobjUri As Uri,
 ByVal astrUser As String,
 ByVal astrPassword As String,
 ByRef aobjCertificate As X509Certificate2)

		Dim objCredentials As New NetworkCredential(astrUser, astrPassword)
		Dim objRequest As FtpWebRequest
		Dim objResponse As FtpWebResponse
		Dim objCertCol As X509CertificateCollection

		If aobjUri.Scheme <> System.Uri.UriSchemeFtp Then
			Throw New Exception("Must be FTP uri")
		End If

		If aobjCertificate Is Nothing Then Throw New Exception("Certificate Required")

		objRequest = DirectCast(WebRequest.Create(aobjUri), FtpWebRequest)
		objRequest.Credentials = objCredentials
		objRequest.EnableSsl = True
		objCertCol = New X509CertificateCollection()
		objCertCol.Add(aobjCertificate)
		objRequest.ClientCertificates = objCertCol
		objRequest.Method = WebRequestMethods.Ftp.DeleteFile

		objResponse = DirectCast(objRequest.GetResponse(), FtpWebResponse)
		objResponse.Close()

	End Sub

#End Region

End Class
