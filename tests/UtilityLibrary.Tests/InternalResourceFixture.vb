Imports System.IO
Imports System.Security.Cryptography
Imports Fenlevel.Integration.Cryptography.Library.v4

''' <summary>
''' Starts the internal resource service stand-in (stubs/InternalResourceService) in the test run,
''' on the address in run\TEST\ConfigFiles\Environment.xml, with a fresh data folder. Writes the
''' key file IB.Key and svca.dat that SvcAccount reads: a new random key and database password
''' each run, so none is kept in the repository.
''' </summary>
Public Class InternalResourceFixture
    Implements IDisposable

    Private ReadOnly mobjListener As System.Net.HttpListener

    Public Sub New()
        Dim lstrTest As String = RunFolder.Use()
        Dim lstrData As String = Path.Combine(lstrTest, "AppFiles", "InternalResource")
        If Directory.Exists(lstrData) Then Directory.Delete(lstrData, True)
        Dim lobjEnvironment As New System.Xml.XmlDocument
        lobjEnvironment.Load(Path.Combine(lstrTest, "ConfigFiles", "Environment.xml"))
        mobjListener = InternalResourceService.Program.Start(lobjEnvironment.DocumentElement("MNIBWebServiceAddress").InnerText, lstrData)

        Dim lbytKey() As Byte = Random.GenerateCrytpoRandomBytes(32)
        File.WriteAllBytes(Path.Combine(lstrTest, "ConfigFiles", "IB.Key"), ProtectedData.Protect(lbytKey, Nothing, DataProtectionScope.CurrentUser))
        Dim lstrDatabase As String = "<UserID>irs</UserID><Password>" & Guid.NewGuid.ToString & "</Password><DatabaseName>Accounts</DatabaseName><DatabaseServerInstance>ACCOUNTSDB</DatabaseServerInstance>"
        Dim lbytIV() As Byte = Random.GenerateCrytpoRandomBytes(16)
        File.WriteAllBytes(Path.Combine(lstrTest, "ConfigFiles", "svca.dat"),
                           Encryption.MergeIVandCipher(lbytIV, Encryption.Encrypt("<SvcAccountDatabase>" & lstrDatabase & "<Replica>" & lstrDatabase & "</Replica></SvcAccountDatabase>", lbytKey, lbytIV)))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mobjListener.Close()
    End Sub
End Class
