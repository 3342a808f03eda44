Imports System.IO
Imports System.Security.Cryptography

Namespace Global.Fenlevel.Integration.Cryptography.Library.v4

    ''' <summary>
    ''' Reads the symmetric key that protects the service account data. The key file holds the key
    ''' bytes protected with the data protection API under the given scope.
    ''' </summary>
    Public Class KeyManager

        Public Enum DpapiProtectionScope
            CurrentUser
            LocalMachine
        End Enum

        ''' <summary>
        ''' Reads the key file and unprotects it.
        ''' </summary>
        ''' <param name="astrKeyFilePath">Full path of the key file</param>
        ''' <param name="audtScope">The scope the key was protected under</param>
        ''' <returns>Byte(): the key</returns>
        Public Shared Function Read(ByVal astrKeyFilePath As String, ByVal audtScope As DpapiProtectionScope) As Byte()
            Dim lbytProtected() As Byte = File.ReadAllBytes(astrKeyFilePath)
            If audtScope = DpapiProtectionScope.LocalMachine Then
                Return ProtectedData.Unprotect(lbytProtected, Nothing, DataProtectionScope.LocalMachine)
            End If
            Return ProtectedData.Unprotect(lbytProtected, Nothing, DataProtectionScope.CurrentUser)
        End Function

    End Class

    ''' <summary>
    ''' AES encryption of text. Stored data is the IV followed by the cipher bytes.
    ''' </summary>
    Public Class Encryption

        Public Shared Function Encrypt(ByVal astrText As String, ByVal abytKey() As Byte, ByVal abytIV() As Byte) As Byte()
            Using lobjAes As Aes = Aes.Create()
                Using lobjEncryptor As ICryptoTransform = lobjAes.CreateEncryptor(abytKey, abytIV)
                    Dim lbytInput() As Byte = System.Text.Encoding.UTF8.GetBytes(astrText)
                    Return lobjEncryptor.TransformFinalBlock(lbytInput, 0, lbytInput.Length)
                End Using
            End Using
        End Function

        Public Shared Function Decrypt(ByVal abytCipher() As Byte, ByVal abytKey() As Byte, ByVal abytIV() As Byte) As String
            Using lobjAes As Aes = Aes.Create()
                Using lobjDecryptor As ICryptoTransform = lobjAes.CreateDecryptor(abytKey, abytIV)
                    Return System.Text.Encoding.UTF8.GetString(lobjDecryptor.TransformFinalBlock(abytCipher, 0, abytCipher.Length))
                End Using
            End Using
        End Function

        ''' <summary>
        ''' Splits stored data into its leading IV of aintIVLength bytes and the cipher bytes after it.
        ''' </summary>
        Public Shared Sub SplitIVandCipher(ByVal abytData() As Byte, ByVal aintIVLength As Integer, ByRef abytIV() As Byte, ByRef abytCipher() As Byte)
            abytIV = New Byte(aintIVLength - 1) {}
            abytCipher = New Byte(abytData.Length - aintIVLength - 1) {}
            Array.Copy(abytData, 0, abytIV, 0, aintIVLength)
            Array.Copy(abytData, aintIVLength, abytCipher, 0, abytCipher.Length)
        End Sub

        Public Shared Function MergeIVandCipher(ByVal abytIV() As Byte, ByVal abytCipher() As Byte) As Byte()
            Dim lbytData(abytIV.Length + abytCipher.Length - 1) As Byte
            abytIV.CopyTo(lbytData, 0)
            abytCipher.CopyTo(lbytData, abytIV.Length)
            Return lbytData
        End Function

    End Class

    Public Class Random

        Public Shared Function GenerateCrytpoRandomBytes(ByVal aintLength As Integer) As Byte()
            Dim lbytData(aintLength - 1) As Byte
            Using lobjRng As RandomNumberGenerator = RandomNumberGenerator.Create()
                lobjRng.GetBytes(lbytData)
            End Using
            Return lbytData
        End Function

    End Class

End Namespace
