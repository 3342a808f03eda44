Option Explicit On

Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports System.Math
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Security.Cryptography.X509Certificates

Module mFunctionsAndConstants
#Region "Constants"

#Region "SOAP Related Constants 2008-01-18"

    ''' <summary>
    ''' The "http://schemas.xmlsoap.org/soap/envelope/" namespace will be used for all SOAP 1.1 requests and responses.
    ''' </summary>
    ''' <remarks>2008-01-18</remarks>
    Public Const SOAP_11_NAMESPACE As String = "http://schemas.xmlsoap.org/soap/envelope/"

    ''' <summary>
    ''' The "http://www.w3.org/2003/05/soap-envelope" namespace will be used for all SOAP 1.2 requests and responses.
    ''' </summary>
    ''' <remarks>2008-01-18</remarks>
    Public Const SOAP_12_NAMESPACE As String = "http://www.w3.org/2003/05/soap-envelope"

#End Region

#Region "WS-Addressing Constants 2008-01-18"

    ''' <summary>
    ''' The "http://schemas.xmlsoap.org/ws/2004/03/addressing" namespace is supported for legacy compatability reasons.
    ''' </summary>
    ''' <remarks>2008-01-18
    ''' """" & XmlAttributeName.ActionMustUnderstand & """" & " check - March 2004<br/>
    ''' </remarks>
    Public Const WSA_NAMESPACE_MARCH_2004 As String = "http://schemas.xmlsoap.org/ws/2004/03/addressing"

    ''' <summary>
    ''' The "http://schemas.xmlsoap.org/ws/2004/08/addressing" namespace is supported for legacy compatability reasons.
    ''' </summary>
    ''' <remarks>2008-01-18
    ''' """" & XmlAttributeName.ActionMustUnderstand & """" & " check - August 2004<br/>
    ''' 'None' address - August 2004<br/>
    ''' """" & XmlAttributeName.FaultReply & """" & " element - August 2004<br/></remarks>
    Public Const WSA_NAMESPACE_AUGUST_2004 As String = "http://schemas.xmlsoap.org/ws/2004/08/addressing"

    ''' <summary>
    ''' The "http://www.w3.org/2005/08/addressing" namespace is the latest recommendation of the World Wide Web Consortium <see cref="W3C">W3C</see>.  All messages sent via the <see
    ''' cref="Utility"/> library will use the "http://www.w3.org/2005/08/addressing" namespace.
    ''' </summary>
    ''' <remarks>2008-01-18
    ''' """" & XmlAttributeName.ActionMustUnderstand & """" & " check - August 2005<br/>
    ''' 'Anonymous' address - August 2005<br/>
    ''' 'None' address - March 2005<br/>
    ''' """" & XmlAttributeName.FaultReply & """" & " element - August 2005<br/>
    ''' """" & XmlElementName.Action & """" & " is now required in all messages - August 2005<br/>
    ''' """" & XmlElementName.MessageID & """" & " no longer required to pass 'Anonymous' or 'None' - August 2005<br/>
    ''' """" & XmlElementName.RelatesTo & """" & " is now required in all messages with a relationship - August 2005</remarks>
    Public Const WSA_NAMESPACE_AUGUST_2005 As String = "http://www.w3.org/2005/08/addressing"

    ''' <summary>
    ''' The "http://schemas.microsoft.com/ws/2005/05/addressing/none" namespace is supported for legacy compatability reasons.  The primary difference with the Three-Way-Handshake
    ''' is that the Address element is used in this case, not the NonAnonymousAddress element.  The <see cref="Utility"/> library will still build a correct WS-Addressing header during the
    ''' Three-Way-handshake.
    ''' </summary>
    ''' <remarks>2008-01-18
    ''' 'None' address - May 2005<br/>
    ''' """" & XmlElementName.Action & """" & " is now required in all messages - May 2005<br/>
    ''' """" & XmlElementName.MessageID & """" & " no longer required to pass 'Anonymous' or 'None' - May 2005<br/>
    ''' """" & XmlElementName.RelatesTo & """" & " is now required in all messages with a relationship - May 2005</remarks>
    Public Const WSA_NAMESPACE_MAY_2005_None As String = "http://schemas.microsoft.com/ws/2005/05/addressing/none"

#End Region

#Region "ADO.NET Constants 2008-01-18"

    ''' <summary>
    ''' This 'x' namespace is used when converting XML to dataset.  This is for a dataset name that begins with an underscore.  I am not sure if it is actually 'defined' in the .NET
    ''' framework - this is just what is children 'see' in the parent
    ''' </summary>
    ''' <remarks>2008-01-18</remarks>
    Public Const XML_NAMESPACE As String = "http://www.w3.org/xml/1998/namespace"

#End Region

#Region "WS Specifications added in 2008-02-11"

    ''' <summary>
    ''' Namespace for Web Services Eventing for handle unsubscribe, pull, renew, and subscribe requests sent from a client
    ''' </summary>
    ''' <remarks>Added in 1.3.46 and developed with version 1.3.47 on 2008-02-11</remarks>
    Public Const WSE_NAMESPACE As String = "http://schemas.xmlsoap.org/ws/2004/08/eventing"

    ''' <summary>
    ''' Namespace for abstracting out dealing with Web Services Referrals
    ''' </summary>
    ''' <remarks>Added in 1.3.46 and developed with version 1.3.53 on 2008-02-25</remarks>
    Public Const WSR_NAMESPACE As String = "http://schemas.xmlsoap.org/ws/2001/10/referral"

#End Region

#Region "Security Constants 2010-03-28"

    ''' <summary>
    ''' The WSSE_NAMESPACE for the username and password element of a web service call
    ''' </summary>
    ''' <remarks>Added in 1.4.0 and developed with version 1.4.0 on 2010-03-28</remarks>
    Public Const WSSE_NAMESPACE As String = "http://docs.oasis-open.org/wss/2004/01/oasis-200401-wss-wssecurity-secext-1.0.xsd"

#End Region

#End Region

#Region "File Listing Types"

    ''' <summary>
    ''' Information about a single entry of an FTP directory listing
    ''' </summary>
    Public Structure FileStruct
        Public Flags As String
        Public Owner As String
        Public Group As String
        Public IsDirectory As Boolean
        ''' <summary>
        ''' CreateTime is text written by the parsers with DateTime.ToString(). Flags, Owner and
        ''' Group are filled only for Unix-style records.
        ''' </summary>
        Public CreateTime As String
        Public Name As String
    End Structure

    ''' <summary>
    ''' The format of an FTP directory listing
    ''' </summary>
    Public Enum udtFileListStyle As Integer
        UnixStyle = 0
        WindowsStyle = 1
        MVSStyle = 2
        Unknown = 3
    End Enum

#End Region

#Region "File & URI Related Functions"

    ''' <summary>
    ''' The GetDirNameFromPath function is used to return the final name from a file path
    ''' </summary>
    ''' <param name="astrPath">System path for a folder or file</param>
    ''' <returns>String with the final element in the System path for a folder or file</returns>
    ''' <remarks>Last modified when originating from mFunctionsAndConstants.vb</remarks>
    Public Function GetDirNameFromPath(ByVal astrPath As String) As String
        ''The GetDirNameFromPath function is used to return the final name from a file path
        Dim i As Integer
        Dim lngPosition As Integer = 0

        ''"For" Loop used to locate the final occurence of a back or forward slash in the file path
        For i = 1 To Len(astrPath) - 1
            ' The loop stops one short of the last character, so a trailing slash is not taken as
            ' the final separator. With no slash, lngPosition stays 0 and the whole string is
            ' returned. For example, "C:\in\a.txt" has its last backslash at position 6 and
            ' returns "a.txt".
            If Mid(astrPath, i, 1) = "/" Or Mid(astrPath, i, 1) = "\" Then
                lngPosition = i
            End If
        Next

        ''Returns all of the text after the final forward or backward slash
        Return Mid(astrPath, lngPosition + 1)
    End Function

    ''' <summary>
    ''' The GetFileExtension function is used to get the extension of a filename or path.  For instances when there is not extension (no "." in path) a String.Empty is returned.  For all
    ''' other situations the String following the first "." and continuing to the End of the path is returned.
    ''' </summary>
    ''' <param name="astrFileName">Path or filename for a path or file where the extension will be returned</param>
    ''' <returns>Either:  <br/>
    ''' (1) String.Empty If "." character not in astrPath to be parsed <br/>
    ''' (2) If "." in astrPath then the String or file extension (EXCLUDING the "." character) is returned</returns>
    ''' <remarks>Last modified when originating from mFunctionsAndConstants.vb</remarks>
    Function GetFileExtension(ByVal astrFileName As String) As String
        ' InStr is 1-based and finds the first dot, and 0 means there is none. For example,
        ' "a.tar.gz" gives p = 2 and returns "tar.gz".
        Dim p As Integer = InStr(astrFileName, ".")

        If p = 0 Then
            Return String.Empty
        Else
            Return Mid(astrFileName, p + 1)
        End If
    End Function

    ''' <summary>
    ''' This function gets all of the text after the last "/" in a string and returns it
    ''' </summary>
    ''' <param name="astrURI">The URI to be parsed for the directory name</param>
    ''' <returns>The URI (String) containing all of the text after the final "/" </returns>
    ''' <remarks>Added on 2012-12-16</remarks>
    Function GetDirNameFromURI(ByVal astrURI As String) As String
        Dim i As Integer
        Dim lngPosition As Integer = 0

        ''"For" Loop used to locate the final occurence of a forward slash in the URI
        For i = 1 To Len(astrURI) - 1
            If Mid(astrURI, i, 1) = "/" Then
                lngPosition = i
            End If
        Next

        ''Returns all of the text after the final forward slash
        Return Mid(astrURI, lngPosition + 1)
    End Function

    ''' <summary>
    ''' The function processes information about the files in the path and the subdirectories and returns the relevant information for file-handling
    ''' </summary>
    ''' <param name="astrPath">Initial file path</param>
    ''' <param name="ablnProcessSubdirectories">Indicates whether or not to process subdirectories</param>
    ''' <param name="astrRelPath">Initially String.Empty.  Gets populated with the relative path is process subdirectories is true and the method is called again.</param>
    ''' <param name="astrFilePrefix">The file prefix being searched for</param>
    ''' <param name="astrFileExtension">The file extension being searched for</param>
    ''' <param name="astrFileNameContains">The String that should be contained in the file name</param>
    ''' <param name="astrFolderPrefix">The folder pattern being searched for</param>
    ''' <param name="aobjFileInfos">A collection of FileInfo object</param>
    ''' <remarks>First devloped on 2011-07-01 and modified 2012-06-07</remarks>
    Sub DoDir(ByVal astrPath As String, ByVal ablnProcessSubdirectories As Boolean, ByVal astrRelPath As String, ByVal astrFilePrefix As String, ByVal astrFileExtension As String, _
              ByVal astrFolderPrefix As String, ByRef aobjFileInfos As List(Of FileInfo), ByVal astrFileNameContains As String)
        Dim strFileName As String = String.Empty
        Dim strRelPath As String
        Dim blnNameMatches As Boolean
        Dim blnFolderMatches As Boolean
        Dim objFileInfo As FileInfo
        Dim objSystemFileInfo As System.IO.FileInfo
        Dim strFolder As String

        ''Looks at the files in the current path.  Excludes any files that do not match the extension and/or prefix.
        For Each strFilePath As String In System.IO.Directory.GetFiles(astrPath)
            ''Returns the file name is this path is a file (i.e. such as /currenfolder/mydocument.txt v. just a directory (/currentfolder)
            strFileName = GetDirNameFromPath(strFilePath)
            ''Updates the relative path if this is a recall of the DoDir function for processing a subsequent directory
            If astrRelPath.Length > 0 Then
                ' Relative paths are joined with backslashes and start below the folder given to
                ' the first call, for example "sub\a.txt".
                strRelPath = astrRelPath & "\" & strFileName
            Else
                strRelPath = strFileName
            End If

            ''Gets the current folder path
            strFolder = GetDirNameFromPath(astrPath)

            ''Initializes filter on file name pattern
            blnNameMatches = True

            ''Checks to see if file prefix is in place
            If astrFilePrefix.Length > 0 Then
                ' blnNameMatches stays True only while every name filter passes; a failing filter
                ' sets it False and the file is skipped. Comparisons ignore case, and an empty
                ' filter string turns its test off. None of the filter strings may be Nothing,
                ' because Length is read on each.
                If UCase(astrFilePrefix) <> UCase(Mid(strFileName, 1, astrFilePrefix.Length)) Then
                    blnNameMatches = False
                End If
            End If

            ''Checks to see if file extension is in place
            If astrFileExtension.Length > 0 Then
                ' GetFileExtension returns everything after the first dot, so for "a.tar.gz" the
                ' compared text is "tar.gz", and a filter of "gz" does not match.
                If UCase(astrFileExtension) <> UCase(GetFileExtension(strFileName)) Then
                    blnNameMatches = False
                End If
            End If

            ''Checks if file name contains any text
            If astrFileNameContains.Length > 0 AndAlso Not UCase(strFileName).Contains(UCase(astrFileNameContains)) Then
                blnNameMatches = False
            End If

            ' blnFolderMatches carries the folder test. strFolder is only the last segment of astrPath,
            ' so the prefix is matched against the file's own folder name, not against the
            ' relative path.
            blnFolderMatches = True
            ''Then it will proceed to look at the folder prefix and must match in order for the file to remain in the list
            If astrFolderPrefix.Length > 0 Then
                If UCase(astrFolderPrefix) <> UCase(Mid(strFolder, 1, astrFolderPrefix.Length)) Then
                    blnFolderMatches = False
                End If
            End If

            ''Installs FileInfo object if appropriate
            If blnNameMatches = True And blnFolderMatches = True Then
                ''Gets date/time for file
                objSystemFileInfo = New System.IO.FileInfo(astrPath & "\" & strFileName)

                objFileInfo = New FileInfo
                objFileInfo.Path = astrPath & "\" & strFileName
                objFileInfo.FolderPath = astrPath
                objFileInfo.RelativePath = strRelPath
                objFileInfo.Name = strFileName

                ''Add 2011/06/03
                objFileInfo.ModifiedDate = objSystemFileInfo.LastWriteTime

                ' Entries are appended to the caller's list, which must already exist. The list is
                ' never cleared, so repeated calls add to it.
                aobjFileInfos.Add(objFileInfo)
            End If
        Next

        ''Process subdirectories if flag set to True
        If ablnProcessSubdirectories = True Then
            ' Subfolders are visited after all files of this folder, depth first. Each subfolder
            ' is traversed whatever its name, so matching folders deeper down are still reached.
            For Each strFilePath As String In System.IO.Directory.GetDirectories(astrPath)

                strFileName = GetDirNameFromPath(strFilePath)

                ''Updates the relative path if this is a recall of the DoDir function for processing a subsequent directory
                If astrRelPath.Length > 0 Then
                    strRelPath = astrRelPath & "\" & strFileName
                Else
                    strRelPath = strFileName
                End If

                DoDir(astrPath & "\" & strFileName, ablnProcessSubdirectories, strRelPath, astrFilePrefix, astrFileExtension, astrFolderPrefix, aobjFileInfos, astrFileNameContains)
            Next
        End If
    End Sub

    ''' <summary>
    ''' The function processes information about the files in the path and the subdirectories and returns the relevant information for file-handling
    ''' </summary>
    ''' <param name="astrFtpUri">Initial Ftp Uri Path</param>
    ''' <param name="astrUser">Username</param>
    ''' <param name="astrPassword">Password</param>
    ''' <param name="ablnProcessSubdirectories">Indicates whether or not to process subdirectories</param>
    ''' <param name="astrRelPath">Initially String.Empty.  Gets populated with the relative path is process subdirectories is true and the method is called again.</param>
    ''' <param name="astrFilePrefix">The file prefix being searched for</param>
    ''' <param name="astrFileExtension">The file extension being searched for</param>
    ''' <param name="astrFileNameContains">The String that should be contained in the file name</param>
    ''' <param name="astrFolderPrefix">The folder pattern being searched for</param>
    ''' <param name="aobjFileInfos">A collection of FileInfo object</param>
    ''' <param name="ablnIsSecure">If true, then the function will attempt to add the certifiate to the request</param>
    ''' <remarks>First devloped on 2011-07-15</remarks>
    Sub DoDir(ByVal astrFtpUri As String, ByVal astrUser As String, ByVal astrPassword As String, ByVal ablnProcessSubdirectories As Boolean, ByVal astrRelPath As String, _
    ByVal astrFilePrefix As String, ByVal astrFileExtension As String, ByVal astrFolderPrefix As String, ByRef aobjFileInfos As List(Of FileInfo), ByVal ablnIsSecure As Boolean, _
    ByVal astrFileNameContains As String, Optional ByRef aobjCertificate As X509Certificate2 = Nothing)
        Dim strPath As String
        Dim objUri As Uri
        Dim objNCred As NetworkCredential
        Dim objResp As FtpWebResponse
        Dim objRS As Stream
        Dim objSR As StreamReader
        Dim objFileInfos() As FileStruct
        Dim objFileInfo As FileStruct
        Dim strRelPath As String
        Dim blnNameMatches As Boolean
        Dim blnFolderMatches As Boolean
        Dim strFolder As String
        Dim objReturningFileInfo As New FileInfo
        Dim objCollection As X509CertificateCollection
        Dim objRequest As FtpWebRequest

        objResp = Nothing

        'Get Uri
        objUri = New Uri(astrFtpUri)

        ' Validation
        If objUri.Scheme <> Uri.UriSchemeFtp Then Err.Raise(-1, "cFTP.Dir", "Must be FTP uri")

        'Set credentials
        objNCred = New NetworkCredential(astrUser, astrPassword)

        ' Only the plain "ftp" scheme passes the check above. For FTPS the same ftp URI is used,
        ' and encryption comes from EnableSsl. No connection is made until GetResponse.
        objRequest = CType(WebRequest.Create(objUri), FtpWebRequest)
        objRequest.Credentials = objNCred

        ' A secure listing needs a client certificate, and without one this throws before anything
        ' is sent. The same certificate is passed down to every recursive call.
        If ablnIsSecure = True Then
            If aobjCertificate Is Nothing Then
                Throw New Exception("Certificate Required")
            Else
                objRequest.EnableSsl = True
                objCollection = New X509CertificateCollection()
                objCollection.Add(aobjCertificate)
                objRequest.ClientCertificates = objCollection
            End If
        End If

        'Get listing
        objRequest.Method = "LIST"

        Try
            objResp = CType(objRequest.GetResponse(), FtpWebResponse)
        Catch ex As Exception
            ' A 550 reply for this folder ends the call with nothing added, so a missing or
            ' inaccessible folder yields no entries. The match is on the full message text. Any
            ' other error, such as a refused login, is raised as it is.
            If ex.Message = "The remote server returned an error: (550) File unavailable (e.g., file not found, no access)." Then
                'This is a special situation that is only allowed for RetrieveFTP
                Exit Sub
            End If
            Throw
        End Try

        objRS = Nothing
        objSR = Nothing

        Try
            'Load file list
            objRS = objResp.GetResponseStream()
            ' The listing is read as UTF-8 text. Closing the reader in Finally also closes the
            ' response stream.
            objSR = New StreamReader(objRS, Encoding.UTF8)
            If Not objSR Is Nothing Then
                'Parse To filestruct
                objFileInfos = GetList(objSR.ReadToEnd)
                If Not objFileInfos Is Nothing Then
                    For Each objFileInfo In objFileInfos

                        ''Updates the relative path if this is a recall of the DoDir function for processing a subsequent directory
                        If astrRelPath.Length > 0 Then
                            ' Relative paths are joined with backslashes here too, although the
                            ' URIs use forward slashes.
                            strRelPath = astrRelPath & "\" & objFileInfo.Name
                        Else
                            strRelPath = objFileInfo.Name
                        End If

                        If objFileInfo.IsDirectory Then
                            If ablnProcessSubdirectories = True Then
                                ' Each subfolder is listed with its own request, built by
                                ' appending "/" and the name, and uses the same filters and
                                ' credentials. Recursion happens as the entry is met, so entries
                                ' from subfolders are interleaved with this folder's files in
                                ' listing order.
                                DoDir(astrFtpUri & "/" & objFileInfo.Name, astrUser, astrPassword, ablnProcessSubdirectories, strRelPath, astrFilePrefix, astrFileExtension, _
                                      astrFolderPrefix, aobjFileInfos, ablnIsSecure, astrFileNameContains, aobjCertificate)
                            End If
                        Else
                            'Initializes filter on file name pattern
                            blnNameMatches = True

                            'Checks to see if file prefix is in place
                            If astrFilePrefix.Length > 0 Then
                                If UCase(astrFilePrefix) <> UCase(Mid(objFileInfo.Name, 1, astrFilePrefix.Length)) Then
                                    blnNameMatches = False
                                End If
                            End If

                            'Checks to see if file extension is in place
                            If astrFileExtension.Length > 0 Then
                                If UCase(astrFileExtension) <> UCase(GetFileExtension(objFileInfo.Name)) Then
                                    blnNameMatches = False
                                End If
                            End If

                            'Checks if file name contains any text
                            If astrFileNameContains.Length > 0 AndAlso Not UCase(objFileInfo.Name).Contains(UCase(astrFileNameContains)) Then
                                blnNameMatches = False
                            End If

                            blnFolderMatches = True

                            ' The folder prefix is tested only against the last segment of this
                            ' URI. A file is kept when its own folder's name matches, whatever its
                            ' parent folders are called.
                            strFolder = GetDirNameFromURI(astrFtpUri)

                            'Then it will proceed to look at the folder prefix and must match in order for the file to remain in the list
                            If astrFolderPrefix.Length > 0 Then
                                If UCase(astrFolderPrefix) <> UCase(Mid(strFolder, 1, astrFolderPrefix.Length)) Then
                                    blnFolderMatches = False
                                End If
                            End If

                            'Installs FileInfo object if appropriate
                            If blnNameMatches = True And blnFolderMatches = True Then
                                objReturningFileInfo = New FileInfo
                                If astrFtpUri.Contains("/'") Then
                                    objReturningFileInfo.Path = Mid(astrFtpUri, 1, InStr(astrFtpUri, "/'")) & objFileInfo.Name
                                    objReturningFileInfo.FolderPath = Mid(astrFtpUri, 1, InStr(astrFtpUri, "/'") - 1)
                                Else
                                    objReturningFileInfo.Path = astrFtpUri & "/" & objFileInfo.Name
                                    objReturningFileInfo.FolderPath = astrFtpUri
                                End If

                                objReturningFileInfo.RelativePath = strRelPath
                                objReturningFileInfo.Name = objFileInfo.Name
                                ' Only file entries reach this point, so the unset CreateTime of a
                                ' directory entry is never converted.
                                objReturningFileInfo.ModifiedDate = CDate(objFileInfo.CreateTime)

                                aobjFileInfos.Add(objReturningFileInfo)
                            End If
                        End If
                    Next
                End If
            End If
        Finally
            If Not objSR Is Nothing Then
                objSR.Close()
            End If
            ' The response is closed after the reader, so the reader and stream are released
            ' first, and also when the listing cannot be read.
            objResp.Close()
        End Try
    End Sub

    ''' <summary>
    '''     This function takes a string of directory
    '''     listings, as returned by ListDirectoryDetail Property
    '''     and creates an array of filestructures
    '''     Note the function will assume Unknown type
    '''     and call the GuessFileListStyle function to identify the format.
    ''' </summary>
    ''' <param name="astrDataString"></param>
    ''' <returns></returns>
    Public Function GetList(ByVal astrDataString As String) As FileStruct()
        'The GetList function takes the astrDataString and populates objFileInfos, an array of FileStruct

        Dim objFileInfos() As FileStruct = Nothing
        Dim strRecordList() As String

        'Breaks the astrDataString into a list of string
        strRecordList = astrDataString.Split(vbCr)

        'Identifies the file list style (e.g., Unix, Windows, MVS, etc.
        Dim udtFFileListStyle As udtFileListStyle
        udtFFileListStyle = GuessFileListStyle(strRecordList)

        Dim strLine As String
        Dim objFileStruct As FileStruct
        Dim lngCount As Integer = 0

        For Each strLine In strRecordList
            ' The listing is split on CR only, so each line after the first keeps its leading LF,
            ' and the piece after the final CR is just that LF. The length test skips that piece.
            ' Lines are parsed only when a style was recognised, so an Unknown listing yields no
            ' entries.
            If (strLine.Length > 1) _
                        AndAlso ((Not udtFFileListStyle = udtFileListStyle.Unknown) And (strLine <> "")) Then
                objFileStruct = New FileStruct
                objFileStruct.Name = ".."

                ''If a specific file list identified (i.e., is not unknown) then use the appropriate function to read the information from the list read
                Select Case udtFFileListStyle
                    Case udtFileListStyle.UnixStyle
                        objFileStruct = ParseFileStructFromUnixStyleRecord(strLine)
                    Case udtFileListStyle.WindowsStyle
                        objFileStruct = ParseFileStructFromWindowsStyleRecord(strLine)
                    Case udtFileListStyle.MVSStyle
                        objFileStruct = ParseFileStructFromMvsStyleRecord(strLine)
                End Select

                ' "Headers" is the sentinel the parsers return for header lines, and "." and ".."
                ' are the self and parent entries. Dropping them keeps DoDir from recursing into
                ' the same or a parent folder.
                If (Not objFileStruct.Name = "Headers") _
                        AndAlso (Not objFileStruct.Name = ".") And (Not objFileStruct.Name = "..") Then
                    ' The array grows by one slot for each kept entry. It stays Nothing when
                    ' nothing is kept, so callers check for Nothing rather than for an empty
                    ' array.
                    ReDim Preserve objFileInfos(lngCount)
                    objFileInfos(lngCount) = objFileStruct
                    lngCount = lngCount + 1
                End If
            End If
        Next


        Return objFileInfos
    End Function

    ''' <summary>
    '''     This function takes a string of directory
    '''     listings, as returned by ListDirectoryDetail Property
    '''     and tries to figure out if it is from Unix Or windows systems
    '''     by checking for string patterns of several records together, for
    '''     example if it finds "total" at record 1, then (a) record(s) of drwhatever  (Unix
    '''     ls -l result), if it finds something like 11-11-03 10:44AM then probably
    '''     it is a windows system
    ''' </summary>
    ''' <param name="astrRecordList"></param>
    ''' <returns></returns>
    Public Function GuessFileListStyle(ByVal astrRecordList As String()) As udtFileListStyle
        Dim strRecord As String

        For Each strRecord In astrRecordList
            ' The first record that matches any pattern decides the style for the whole listing.
            ' The checks run in the order Unix, Windows, MVS. Unix needs ten permission characters
            ' at the start of the trimmed record, and Windows needs a date such as "11-11-03" in
            ' the first eight characters.
            If (strRecord.Length > 10 _
                           AndAlso Regex.IsMatch(strRecord.Trim.Substring(0, 10), "(-|d)(-|r)(-|w)(-|x)(-|r)(-|w)(-|x)(-|r)(-|w)(-|x)")) Then
                Return udtFileListStyle.UnixStyle
            ElseIf strRecord.Length > 8 _
                 AndAlso Regex.IsMatch(strRecord.Substring(0, 8), "[0-9][0-9]-[0-9][0-9]-[0-9][0-9]") Then
                Return udtFileListStyle.WindowsStyle
            ElseIf Regex.IsMatch(strRecord,
                   "[A-Za-z0-9]+[ ]+[0-9]+[ ]+[0-9]+\/+[0-9]+\/+[0-9]+[ ]+[0-9]+[ ]+[0-9]+[ ]+(F[ ]+|FA[ ]+|FB[ ]+|FBA[ ]+|FBM[ ]+|FM[ ]+|U[ ]+|V[ ]+|VA[ ]+|VB[ ]+|VBA[ ]+|VBM[ ]+|VBS[ ]+)") _
                Then
                Return udtFileListStyle.MVSStyle
            End If
        Next

        ' Unknown makes GetList return Nothing, and DoDir then adds nothing for this folder.
        Return udtFileListStyle.Unknown
    End Function

    ''' <summary>
    '''     Parse raw file info of MVS Systems to FileStruct structure-this function
    ''' assume the passed parameter does not indicate a directory.
    ''' included format strings:
    ''' 
    ''' according to 
    ''' http://publibz.boulder.ibm.com/cgi-bin/bookmgr_OS390/BOOKS/IEA2D340/8.1
    ''' for MVS info format
    ''' </summary>
    ''' <param name="astrRecord"></param>
    ''' <returns></returns>
    Public Function ParseFileStructFromMvsStyleRecord(ByVal astrRecord As String) As FileStruct
        Dim objFileStruct As New FileStruct
        ' The header line begins with "Volume Unit" and becomes the "Headers" sentinel, which
        ' GetList drops. Every record must be at least 11 characters long for this Substring.
        If astrRecord.Substring(0, 11) = "Volume Unit" Then
            objFileStruct.Name = "Headers"
            Return objFileStruct
        End If

        'Many many string possible, need to find a why to parse
        ' out VSAM etc clusters
        ' first make all space( null alike) delimiters into one single space
        astrRecord = Regex.Replace(astrRecord, "[ ]+", " ")

        Dim strArr As String()
        strArr = Split(astrRecord, " ", , CompareMethod.Text)

        ' After runs of spaces are collapsed, a record with exactly three fields is taken as a
        ' directory named by its third field. Every other record is read as a file, with its date
        ' at index 2 and its name at index 9.
        If UBound(strArr) = 2 Then
            'strArr(0)-volume,strArr(1)-unit,strArr(2)-reference.
            'The first three are junk at current stage
            'For directory most probably the name will be
            ' a pehrase in record(2), the date will be, well in
            ' record(2).. never mind !
            objFileStruct.Name = strArr(2)
            objFileStruct.IsDirectory = True
        Else
            ' Most probably it will be a file then, for file records:
            'record(1)-creation date,record(2)-time, record(9)-filename
            Dim strDate As String
            strDate = strArr(2)
            objFileStruct.CreateTime = DateTime.Parse(strDate).ToString()
            objFileStruct.Name = strArr(9)
            objFileStruct.IsDirectory = False
        End If

        Return objFileStruct

    End Function

    ''' <summary>
    ''' Parse raw file info of Windows Systems to FileStruct structure-this function
    '''     assume the passed parameter does not indicate a directory.
    ''' </summary>
    ''' <param name="astrRecord">A single record from the directory list</param>
    ''' <returns></returns>
    Public Function ParseFileStructFromWindowsStyleRecord(ByVal astrRecord As String) As FileStruct
        Dim iFileStruct As New FileStruct
        Dim strTemp As String, strDate As String, strTime As String

        strTemp = astrRecord.Trim()
        'Get date
        strDate = strTemp.Substring(0, 8)
        ' The date is the first 8 characters, such as "11-11-03", and the time is the next 7 after
        ' trimming, such as "10:44AM". Both are fixed widths, so a record must use this layout.
        strTemp = strTemp.Substring(8, strTemp.Length - 8).Trim()
        'Get time
        strTime = strTemp.Substring(0, 7)
        strTemp = strTemp.Substring(7, strTemp.Length - 7).Trim()
        ' DateTime.Parse uses the current culture, which decides the order of month and day in
        ' "11-11-03".
        iFileStruct.CreateTime = DateTime.Parse(strDate & " " & strTime).ToString()

        'Get directory or file size
        If strTemp.Substring(0, 5) = "<DIR>" Then
            ' A directory shows "<DIR>" where a file shows its size, and the text after it is the
            ' name.
            iFileStruct.IsDirectory = True
            strTemp = strTemp.Substring(5, strTemp.Length - 5).Trim()
        Else
            'Skip file size and take the name that follows it
            Dim strArr As String()
            strArr = strTemp.Split(New Char() {" "c}, 2)
            ' For a file, the remaining text is the size, one space and the name, so index 1 is
            ' the name, spaces and all. For example, "1234 my report.txt" gives "my report.txt".
            strTemp = strArr(1)
            iFileStruct.IsDirectory = False
        End If

        'The rest is name
        iFileStruct.Name = strTemp
        Return iFileStruct
    End Function
    ''' <summary>
    ''' this funtion - as its name suggest - move the reference start index
    ''' to the first occurence of given character with in the given string plan for cutting
    ''' in this file
    ''' </summary>
    ''' <param name="astrString"></param>
    ''' <param name="achrChar"></param>
    ''' <param name="aintStartIndex"></param>
    ''' <returns></returns>
    Public Function CutSubstringFromStringWithTrim(ByRef astrString As String, ByVal achrChar As Char, ByVal aintStartIndex As Integer) As String
        ' The character must occur at or after aintStartIndex, otherwise IndexOf returns -1 and
        ' Substring raises ArgumentOutOfRangeException. For example, "root staff 12 x" cut at a
        ' space returns "root" and leaves the ByRef string as "staff 12 x".
        Dim intTmp As Integer = astrString.IndexOf(achrChar, aintStartIndex)
        Dim strReturn As String = astrString.Substring(0, intTmp)
        astrString = astrString.Substring(intTmp).Trim()

        Return strReturn
    End Function

    ''' <summary>
    ''' Parse raw file info of unix style Systems to FileStruct structure
    ''' </summary>
    ''' <param name="astrRecord"></param>
    ''' <returns></returns>
    Public Function ParseFileStructFromUnixStyleRecord(ByVal astrRecord As String) As FileStruct
        ' Fields are taken in order by cutting at spaces: flags, link count, owner, group, size
        ' and date. The remainder is the name, so a name that contains spaces is kept whole.
        Dim objFileStruct As New FileStruct
        Dim strTmp As String
        strTmp = astrRecord.Trim()

        'a unix style file list start with the size of file, if it is total let us skip
        If strTmp.ToLower().StartsWith("total") Then
            ' A line starting with "total", in any case, becomes the "Headers" sentinel, which
            ' GetList drops. A file whose name holds the word is an entry like any other.
            objFileStruct.Name = "Headers"
            Return objFileStruct
        End If

        ' Get file
        'read first 10 bit
        objFileStruct.Flags = strTmp.Substring(0, 10)
        ' The first ten characters are the permission flags, such as "drwxr-xr-x". Only a leading
        ' "d" marks a directory.
        If objFileStruct.Flags(0) = "d"c Then
            objFileStruct.IsDirectory = True
        Else
            objFileStruct.IsDirectory = False
        End If

        'read owner, group
        'Mark a start index for the reference first empty string from index 10
        strTmp = strTmp.Substring(11).Trim()
        'Notice that we come to the first number of permission flags, just omit
        'The substring from 0 - is what we are not interested
        CutSubstringFromStringWithTrim(strTmp, " "c, 0)

        ' Substring(11) skipped the flags and one separator, and the discarded cut was the link
        ' count. The next two fields are owner and group.
        objFileStruct.Owner = CutSubstringFromStringWithTrim(strTmp, " "c, 0)
        objFileStruct.Group = CutSubstringFromStringWithTrim(strTmp, " "c, 0)

        'Omit the number of file struct
        CutSubstringFromStringWithTrim(strTmp, " "c, 0)

        'In some system, numberic user and group ID is shown instead of owner and name
        'So use number syntex instead of string

        Dim strDateTime As String
        ' The search for the closing space starts at index 8 so that the spaces inside the date
        ' are passed over and the whole date part is cut at once. For "Mar 15 10:44 notes.txt"
        ' this returns "Mar 15 10:44" and leaves "notes.txt" as the name.
        strDateTime = CutSubstringFromStringWithTrim(strTmp, " "c, 8)

        'In some servers, date time are represented in this way, here we use a regular expression "^[a-z]+\s[0-9]+\s[0-9]+\:[0-9]+$"
        'to determine such situation and add a year, minute ,second to fit DateTime.parse method
        If Regex.IsMatch(strDateTime.ToLower.Trim(), "^[a-z]+\s[0-9]+\s[0-9]+\:[0-9]+$") Then
            Dim strTemp As String()
            strTemp = strDateTime.Split(" "c)
            ' This form shows a time but no year, so the current year is inserted to make it
            ' parseable, turning "Mar 15 10:44" into "Mar 15, <current year> 10:44". Such a date
            ' lies in the past months, so one that would fall after today is from last year.
            ' Entries that show a year in place of the time fail the pattern and are parsed as
            ' they stand.
            strDateTime = strTemp(0) & " " & strTemp(1) & ", " & Now.Year.ToString() & " " & strTemp(2)
            If DateTime.Parse(strDateTime) > Now.AddDays(1) Then strDateTime = strTemp(0) & " " & strTemp(1) & ", " & (Now.Year - 1).ToString() & " " & strTemp(2)
        End If

        ' CreateTime holds the parsed date written back out with DateTime.ToString() in the
        ' current culture. DoDir reads it again with CDate, so both steps depend on the same
        ' culture.
        objFileStruct.CreateTime = DateTime.Parse(strDateTime).ToString()

        'The rest is name
        objFileStruct.Name = strTmp
        Return objFileStruct
    End Function

#End Region 'Functions to migrate from Imports.vb 2011-06-17

End Module
