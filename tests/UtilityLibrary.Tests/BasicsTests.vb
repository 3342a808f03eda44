Imports System.Xml

Public Class BasicsTests

    <Fact>
    Public Sub AgeCountsWholeYears()
        ' Born 20 May 2000 and measured on 10 May 2024, the 2024 birthday has not yet come, so the
        ' age is 24 less one, giving 23. On the birthday itself, the next line counts the full 24.
        Assert.Equal(23, Person.GetAge(#5/20/2000#, #5/10/2024#))
        Assert.Equal(24, Person.GetAge(#5/20/2000#, #5/20/2024#))
        ' Born thirty years ago tomorrow, so the one-argument form, which measures against today,
        ' must still give 29 until that birthday comes.
        Dim ldtmBorn As Date = Date.Today.AddYears(-30).AddDays(1)
        Assert.Equal(29, Person.GetAge(ldtmBorn))
    End Sub

    <Fact>
    Public Sub TextEncryptionRoundTrips()
        ' The same eight-character key both encrypts and decrypts, and the cipher text must differ
        ' from the plain text.
        Dim lstrCipher As String = Security.EncryptText("account 1234", "secretk1")
        Assert.NotEqual("account 1234", lstrCipher)
        Assert.Equal("account 1234", Security.DecryptText(lstrCipher, "secretk1"))
        ' A wrong key, or one too short for the cipher, is raised, not handed back as the text.
        Assert.ThrowsAny(Of System.Security.Cryptography.CryptographicException)(Function() Security.DecryptText(lstrCipher, "otherkey"))
        ' "short" is five characters against the eight of the working key, and encryption itself
        ' is expected to throw.
        Assert.ThrowsAny(Of System.Security.Cryptography.CryptographicException)(Function() Security.EncryptText("account 1234", "short"))
    End Sub

    <Fact>
    Public Sub RemoveEmptyTagsDropsOnlyEmptyElements()
        Dim lobjDoc As New XmlDocument
        ' Both <Note/> and the second <Line></Line> have neither text nor attributes, so both go.
        ' <Flag set="1"/> carries an attribute and stays, and OuterXml writes it back with a space
        ' before "/>".
        lobjDoc.LoadXml("<Order><Id>7</Id><Note/><Lines><Line>a</Line><Line></Line></Lines><Flag set=""1""/></Order>")
        Dim lobjResult As XmlDocument = Xml.RemoveEmptyTags(lobjDoc)
        Assert.Equal("<Order><Id>7</Id><Lines><Line>a</Line></Lines><Flag set=""1"" /></Order>", lobjResult.DocumentElement.OuterXml)
    End Sub
End Class
