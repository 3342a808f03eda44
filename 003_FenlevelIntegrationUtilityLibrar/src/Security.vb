Option Explicit On
Option Strict On

Imports System.Runtime.CompilerServices
Imports System.Security.Cryptography
Imports System.Text
Imports System.IO
Imports System.Security.Cryptography.X509Certificates

''' <summary>
''' Shared helpers that load certificates from the run directory, encrypt and decrypt text with DES,
''' and look up service account credentials.
''' </summary>
Public Class Security

    Public Shared Function LoadCertificateFromFile(astrCertificateName As String, Optional astrPassword As String = "", Optional astrSubFolder As String = "") As X509Certificate2
        'NOTE: this function is only necessary when the certificate filename matches the account name.
        ' Otherwise, the certificate may be specified simply by adding the indicator "FileCertFullPath=xyz"
        ' to the ConnectionParms in the ServiceClient config file.

        Dim lstrCertPath As String
        ' The path is built from the run directory variable, then the runtime environment, then
        ' Certificates. For example, environment X with subfolder Client and name a.pfx gives
        ' RunDir\X\Certificates\Client\a.pfx.
        lstrCertPath = Environ("FENLEVELRunDir") & "\" & ProgramExecution.GetRuntimeEnvironment() & "\Certificates\"
        If astrSubFolder.Length > 0 Then lstrCertPath &= astrSubFolder & "\"
        lstrCertPath &= astrCertificateName

        ' An empty password opens the file without one, and any other password is passed to the
        ' constructor.
        If astrPassword.Length > 0 Then
            LoadCertificateFromFile = New X509Certificate2(lstrCertPath, astrPassword)
        Else
            LoadCertificateFromFile = New X509Certificate2(lstrCertPath)
        End If
    End Function

    ''' <summary>
    ''' Returns the DES cipher of the text's UTF-8 bytes as Base64. DecryptText reverses it only
    ''' with the same first eight key characters and the same IV.
    ''' </summary>
    Public Shared Function EncryptText(ByVal astrText As String, ByVal astrEncrKey As String) As String
        ' http://support.microsoft.com/kb/301070

        Dim lbytKey() As Byte = {}
        Dim lbytIV() As Byte = {&H12, &H34, &H56, &H78, &H90, &HAB, &HCD, &HEF}
        Try
            ' Only the first 8 characters of the key count, so keys that differ after them give
            ' the same cipher text. The key must yield exactly 8 UTF-8 bytes, or the provider
            ' throws when the encryptor is created.
            lbytKey = Encoding.UTF8.GetBytes(Strings.Left(astrEncrKey, 8))
            Dim lobjDES As New DESCryptoServiceProvider()
            Dim lbytInput() As Byte = Encoding.UTF8.GetBytes(astrText)
            Dim lmsMemStream As New MemoryStream()
            Dim lcsCryptStream As New CryptoStream(lmsMemStream, lobjDES.CreateEncryptor(lbytKey, lbytIV), CryptoStreamMode.Write)
            lcsCryptStream.Write(lbytInput, 0, lbytInput.Length)
            ' This pads and writes the last block; without it the final bytes would be missing
            ' from the stream.
            lcsCryptStream.FlushFinalBlock()
            ' For example, a 3-byte input pads to one 8-byte block, which becomes 12 Base64
            ' characters.
            EncryptText = Convert.ToBase64String(lmsMemStream.ToArray())
        Catch exError As Exception
            ' A failure is raised, so its message is never taken for the cipher text.
            Throw
        End Try
    End Function 'Encrypt

    Public Shared Function DecryptText(ByVal astrText As String, ByVal astrDecrKey As String) As String
        Dim lbytKey() As Byte = {}
        Dim lbytIV() As Byte = {&H12, &H34, &H56, &H78, &H90, &HAB, &HCD, &HEF}
        Dim lbytInput(astrText.Length) As Byte
        Try
            lbytKey = Encoding.UTF8.GetBytes(Strings.Left(astrDecrKey, 8))
            Dim lobjDES As New DESCryptoServiceProvider()
            ' Text that is not valid Base64 raises a FormatException here.
            lbytInput = Convert.FromBase64String(astrText)
            Dim lmsMemStream As New MemoryStream()
            Dim lcsCryptStream As New CryptoStream(lmsMemStream, lobjDES.CreateDecryptor(lbytKey, lbytIV), CryptoStreamMode.Write)
            lcsCryptStream.Write(lbytInput, 0, lbytInput.Length)
            ' The padding is checked here, so a wrong key usually fails at this step.
            lcsCryptStream.FlushFinalBlock()
            DecryptText = Encoding.UTF8.GetString(lmsMemStream.ToArray())
        Catch exError As Exception
            ' A wrong key or damaged input is raised, so its message is never taken for the text.
            Throw
        End Try

    End Function 'Decrypt

    Public Shared Sub GetSvcAccount(astrSvcAccountID As String,
                            ByRef astrName As String, ByRef astrPassword As String)
        ' The public overload always starts the private one with a count of zero.
        GetSvcAccount(astrSvcAccountID, astrName, astrPassword, 0)
    End Sub
    Private Shared Sub GetSvcAccount(astrSvcAccountID As String,
                            ByRef astrName As String, ByRef astrPassword As String,
                            aintRetryCount As Integer)

        Dim lobjSvcAccount As SvcAccount = SvcAccount.Get(astrSvcAccountID, True)
        ' An unknown ID raises an exception that names the ID rather than leaving the ByRef
        ' outputs unchanged.
        If lobjSvcAccount Is Nothing Then
            Throw New System.Exception("Unknown SvcAccountID: " & astrSvcAccountID)
        End If
        astrName = lobjSvcAccount.Name
        astrPassword = lobjSvcAccount.Password
    End Sub

End Class
