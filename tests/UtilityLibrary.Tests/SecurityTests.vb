Imports System.IO

Public Class SecurityTests
    ''' <summary>
    ''' The "Court" argument of LoadCertificateFromFile below selects this folder under
    ''' Certificates.
    ''' </summary>
    Private ReadOnly mstrFolder As String = Path.Combine(RunFolder.Use(), "Certificates", "Court")

    Private Sub OpenSsl(ByVal astrArgs As String)
        ' openssl runs in the certificate folder, so the file names it writes are relative to that
        ' folder.
        Dim lobjStart As New ProcessStartInfo("openssl", astrArgs) With {.UseShellExecute = False, .WorkingDirectory = mstrFolder, .RedirectStandardError = True}
        Using lobjProcess As Process = Process.Start(lobjStart)
            ' Stderr is read to its end before WaitForExit, so a full error pipe cannot keep the
            ' process from exiting; on failure it is the assert message.
            Dim lstrError As String = lobjProcess.StandardError.ReadToEnd()
            lobjProcess.WaitForExit()
            Assert.True(lobjProcess.ExitCode = 0, lstrError)
        End Using
    End Sub

    <Fact>
    Public Sub CertificatesLoadFromTheCertificatesFolder()
        Directory.CreateDirectory(mstrFolder)
        ' A self-signed certificate valid for two days, with its key left unencrypted.
        OpenSsl("req -x509 -newkey rsa:2048 -nodes -keyout efile.key -out efile.pem -days 2 -subj /CN=efile.test")
        ' The same certificate in DER form, which has no private key.
        OpenSsl("x509 -in efile.pem -outform der -out efile.cer")
        ' Mono reads PKCS#12 files protected with 3DES and a SHA-1 MAC.
        OpenSsl("pkcs12 -export -in efile.pem -inkey efile.key -out efile.pfx -passout pass:s3cret -certpbe PBE-SHA1-3DES -keypbe PBE-SHA1-3DES -macalg sha1")

        Dim lobjPublic As System.Security.Cryptography.X509Certificates.X509Certificate2 = Security.LoadCertificateFromFile("efile.cer", "", "Court")
        Assert.Equal("CN=efile.test", lobjPublic.Subject)
        Assert.False(lobjPublic.HasPrivateKey)
        Dim lobjPrivate As System.Security.Cryptography.X509Certificates.X509Certificate2 = Security.LoadCertificateFromFile("efile.pfx", "s3cret", "Court")
        Assert.True(lobjPrivate.HasPrivateKey)
        ' Both files hold the same certificate, so the thumbprints match.
        Assert.Equal(lobjPublic.Thumbprint, lobjPrivate.Thumbprint)
        ' A wrong password on the .pfx raises a CryptographicException.
        Assert.ThrowsAny(Of System.Security.Cryptography.CryptographicException)(Function() Security.LoadCertificateFromFile("efile.pfx", "wrong", "Court"))
    End Sub
End Class
