Imports System.IO
Imports System.Text
Imports iTextSharp.text
Imports iTextSharp.text.pdf

''' <summary>
''' The library's calls to the internal resource service, against the stand-in the fixture starts.
''' </summary>
Public Class InternalResourceTests
    Implements IClassFixture(Of InternalResourceFixture)

    ''' <summary>
    ''' Database name passed to every Database and MessageWarehouse call below; the "S", "u", "p"
    ''' arguments after it are passed unchanged in each of those calls.
    ''' </summary>
    Private Const DATABASE As String = "Warehouse"

    ''' <summary>
    ''' Saves the account only when SvcAccount.Get returns Nothing for the ID, so that several tests
    ''' can each call it without a second Save of a new account raising "Service Account ID already
    ''' exists".
    ''' </summary>
    Private Shared Sub EnsureAccount(ByVal astrID As String, ByVal astrName As String)
        If SvcAccount.Get(astrID) Is Nothing Then
            ' The password is "pw-" plus the ID, e.g. "pw-MWDB", and the account is saved under
            ' the name "tests".
            Call New SvcAccount(astrID, astrName, "pw-" & astrID, "", True).Save("tests")
        End If
    End Sub

    <Fact>
    Public Sub DatabaseRunsStatementsQueriesAndProceduresWithParameters()
        ' Parameters go as one flat array of alternating name and value, here two pairs. The
        ' apostrophe in "It's late" travels as a parameter value, and the query below gets it back
        ' unchanged.
        InternalResource.Database.ExecuteScalar("INSERT INTO EditResult(EditResultID, Integration, Message) VALUES(@ID, 'Tests', @MSG)", DATABASE, "S", "u", "p", {"@ID", "900", "@MSG", "It's late"})
        Assert.Equal("1", InternalResource.Database.ExecuteScalar("SELECT COUNT(*) FROM EditResult WHERE Integration = @I", DATABASE, "S", "u", "p", {"@I", "Tests"}))
        ' ExecuteQuery returns Results with one Result element per row and one child element per
        ' selected column, in column order.
        Assert.Equal("<Results><Result><EditResultID>900</EditResultID><Message>It's late</Message></Result></Results>",
                     InternalResource.Database.ExecuteQuery("SELECT EditResultID, Message FROM EditResult WHERE Integration = @I", DATABASE, "S", "u", "p", False, {"@I", "Tests"}).OuterXml)
        ' The stored procedure's result has its own shape: EditResults/EditResult with the ID as
        ' an id attribute, not an element.
        Dim lobjDoc As System.Xml.XmlDocument = InternalResource.Database.ExecuteStoredProcedure("EXEC GetOutstandingEditResults @Integration = @I", DATABASE, "S", "u", "p", {"@I", "Tests"})
        Assert.Equal("900", lobjDoc.SelectSingleNode("EditResults/EditResult/@id").Value)
    End Sub

    <Fact>
    Public Sub FileSystemWritesReadsListsAndDeletesFiles()
        Dim lstrShare As String = "\\" & Path.Combine(RunFolder.Use(), "AppFiles", "Share").TrimStart("/"c).Replace("/", "\")
        InternalResource.FileSystem.CreateFolder(lstrShare & "\In", "u", "p")
        Assert.True(InternalResource.FileSystem.FolderExists(lstrShare & "\In", "u", "p"))
        ' This overload of PutFile takes the file content as a Base64 string, and GetFile below
        ' returns Base64 as well.
        InternalResource.FileSystem.PutFile(Convert.ToBase64String(Encoding.UTF8.GetBytes("first")), lstrShare & "\In\a.txt", "u", "p")
        ' A stream just written into is sent whole, from its start.
        Dim lobjWritten As New MemoryStream
        lobjWritten.Write(Encoding.UTF8.GetBytes("second"), 0, 6)
        InternalResource.FileSystem.PutFile(lobjWritten, lstrShare & "\In\b.txt", "u", "p")
        Assert.True(InternalResource.FileSystem.FileExists(lstrShare & "\In\a.txt", "u", "p"))
        Assert.Equal("second", Encoding.UTF8.GetString(Convert.FromBase64String(InternalResource.FileSystem.GetFile(lstrShare & "\In\b.txt", "u", "p"))))
        ' The listing is taken on the share root, and its RelativePath values are sorted here so
        ' the comparison does not depend on listing order.
        Dim lstrFiles = InternalResource.FileSystem.GetDirectoryListing(New Uri(lstrShare), True).Select(Function(f) f.RelativePath).OrderBy(Function(s) s)
        Assert.Equal({"In\a.txt", "In\b.txt"}, lstrFiles)
        InternalResource.FileSystem.DeleteFile(lstrShare & "\In\a.txt", "u", "p")
        Assert.False(InternalResource.FileSystem.FileExists(lstrShare & "\In\a.txt", "u", "p"))
        ' With True the folder is deleted although b.txt is still inside it.
        InternalResource.FileSystem.DeleteFolder(lstrShare, True, "u", "p")
        Assert.False(InternalResource.FileSystem.FolderExists(lstrShare, "u", "p"))
        ' RunFolder.Root is a local path with no server part, so the listing refuses it with this
        ' message.
        Assert.Equal("Path must be UNC - \\server\dir\dir", Assert.Throws(Of Exception)(Function() InternalResource.FileSystem.GetDirectoryListing(New Uri(RunFolder.Root))).Message)
    End Sub

    <Fact>
    Public Sub MessageWarehouseReadsQueuePropertiesAndEditResults()
        ' Looked up by queue name with an empty ID and the flag True, the reply carries two
        ' KeyField elements.
        Dim lobjQueue As System.Xml.XmlDocument = InternalResource.MessageWarehouse.GetQueueProperties("EFILING.IN", "", True, DATABASE, "S", "u", "p")
        Assert.Equal("1", lobjQueue.SelectSingleNode("QueueProperties/QueuePropertiesID").InnerText)
        Assert.Equal(2, lobjQueue.SelectNodes("QueueProperties/KeyFields/KeyField").Count)
        ' Looked up by ID "2" with the flag False, the reply has no KeyFields element at all.
        Assert.Null(InternalResource.MessageWarehouse.GetQueueProperties("", "2", False, DATABASE, "S", "u", "p").SelectSingleNode("QueueProperties/KeyFields"))
        Assert.Equal("Filing date in the future", InternalResource.MessageWarehouse.GetEditResult("101", DATABASE, "S", "u", "p").SelectSingleNode("EditResult/Message").InnerText)
        ' The same message and integration give two edit results with the flag False; with True
        ' the last one returned is ID 100.
        Assert.Equal(2, InternalResource.MessageWarehouse.GetEditResults("MSG-1", "EFiling", "", False, DATABASE, "S", "u", "p").SelectNodes("EditResults/EditResult").Count)
        Assert.Equal("100", InternalResource.MessageWarehouse.GetEditResults("MSG-1", "EFiling", "", True, DATABASE, "S", "u", "p").SelectSingleNode("EditResults/EditResult[last()]/EditResultID").InnerText)
    End Sub

    <Fact>
    Public Sub ActiveDirectoryFindsAccountsInTheirDomain()
        Assert.Equal("Jane Smith", InternalResource.ActiveDirectory.GetAccount("jsmith", "u", "p").XmlEntry.SelectSingleNode("Account/DisplayName").InnerText)
        ' The same account name is not found once another domain is given, and the call raises
        ' instead of returning Nothing.
        Assert.Equal("Account Not Found", Assert.Throws(Of Exception)(Function() InternalResource.ActiveDirectory.GetAccount("jsmith", "u", "p", "other.example")).Message)
    End Sub

    <Fact>
    Public Sub SvcAccountSavesReadsUpdatesAndDeletes()
        ' The name given to Save is recorded as CreatedBy for a new account.
        Call New SvcAccount("T1", "DOM\t1", "pw-one", "first", True).Save("maker")
        Dim lobjAccount As SvcAccount = SvcAccount.Get("T1")
        Assert.Equal({"pw-one", "first", "maker"}, {lobjAccount.Password, lobjAccount.Description, lobjAccount.CreatedBy})
        ' A second new SvcAccount with an existing ID is refused on Save, even with other fields.
        Assert.Equal("Service Account ID already exists", Assert.Throws(Of Exception)(Sub() Call New SvcAccount("T1", "x", "y", "", False).Save()).Message)
        lobjAccount.Password = "pw-two"
        ' The new password is set in plain text, so the account is marked as not encrypted before
        ' saving it again.
        lobjAccount.IsEncrypted = False
        lobjAccount.Save("editor")
        ' Get with no ID lists all accounts; the name given to this Save shows up as ModifiedBy.
        lobjAccount = SvcAccount.Get().Single(Function(a) a.SvcAccountID = "T1")
        Assert.Equal({"pw-two", "editor"}, {lobjAccount.Password, lobjAccount.ModifiedBy})
        lobjAccount.Delete()
        Assert.Null(SvcAccount.Get("T1"))
        ' The deleted object cannot be saved back into the store.
        Assert.Equal("Service Account is deleted", Assert.Throws(Of Exception)(Sub() lobjAccount.Save()).Message)
    End Sub

    <Fact>
    Public Sub GetSvcAccountGivesEnabledAccountsOnly()
        Dim lstrName As String = "", lstrPassword As String = ""
        Call New SvcAccount("T2", "DOM\t2", "pw-t2", "", True).Save()
        ' GetSvcAccount fills the name and password through its ByRef arguments.
        Fenlevel.Integration.Utility.Library.v4.Security.GetSvcAccount("T2", lstrName, lstrPassword)
        Assert.Equal({"DOM\t2", "pw-t2"}, {lstrName, lstrPassword})
        Dim lobjAccount As SvcAccount = SvcAccount.Get("T2")
        lobjAccount.IsDisabled = True
        lobjAccount.Save()
        ' After IsDisabled is saved, the same ID is refused as if it did not exist.
        Assert.StartsWith("Unknown SvcAccountID", Assert.Throws(Of Exception)(Sub() Fenlevel.Integration.Utility.Library.v4.Security.GetSvcAccount("T2", lstrName, lstrPassword)).Message)
    End Sub

    <Fact>
    Public Sub StatePersistenceStoresRetrievesAndClearsState()
        ' Makes sure an MWDB service account exists before any state call.
        EnsureAccount("MWDB", "DOM\mwdb")
        Dim lstrComment As String = "", lstrFoundID As String = "", ldtmPurge As Date, ldtmPersisted As Date
        ' PersistState returns the new state's ID; the date given is read back as the purge date.
        Dim lstrID As String = StatePersistence.PersistState("<Order id='7'/>", "order 7", #1/2/2030 2:30:00 PM#)
        Assert.Equal("<Order id='7'/>", StatePersistence.RetrieveState(lstrID, lstrComment, ldtmPurge, ldtmPersisted))
        ' The persisted time is only compared by date, because it is the time of the call.
        Assert.Equal({"order 7", #1/2/2030 2:30:00 PM#, Date.Today}, {lstrComment, ldtmPurge, ldtmPersisted.Date})
        ' Two states are stored under the same key "case=7"; only the first is given a purge date.
        Dim lstrFirstID As String = StatePersistence.PersistState("case=7", "first", "c1", #1/3/2030 3:45:00 PM#)
        StatePersistence.PersistState("case=7", "second", "c2")
        ' Looked up by key, the state persisted first is returned, with its ID and comment filled
        ' through the ByRef arguments.
        Assert.Equal({"first", lstrFirstID, "c1"}, {StatePersistence.RetrieveState("case=7", lstrFoundID, lstrComment, ldtmPurge), lstrFoundID, lstrComment})
        Assert.Equal(#1/3/2030 3:45:00 PM#, ldtmPurge)
        StatePersistence.ClearState(lstrFirstID)
        ' Once the first state is cleared, the same key finds the second one.
        Assert.Equal("second", StatePersistence.RetrieveState("case=7", lstrFoundID, lstrComment))
        StatePersistence.ClearState(lstrID)
        ' A cleared ID raises when looked up.
        Assert.ThrowsAny(Of Exception)(Function() StatePersistence.RetrieveState(lstrID))
        ' A key with no state returns Nothing instead of raising.
        Assert.Null(StatePersistence.RetrieveState("case=8", lstrFoundID, lstrComment))
    End Sub

    <Fact>
    Public Sub StampPdfStampsEveryPageUnderTheSigningAccount()
        ' Makes sure the ISVC account exists before StampPdf is called.
        EnsureAccount("ISVC", "FENLEVEL\isvc")
        Dim lobjPdf As New MemoryStream
        ' Builds a two-page A4 PDF in memory, so the stamp can be checked on more than the first
        ' page.
        Dim lobjDocument As New Document(PageSize.A4)
        PdfWriter.GetInstance(lobjDocument, lobjPdf)
        lobjDocument.Open()
        lobjDocument.Add(New Paragraph("page one"))
        lobjDocument.NewPage()
        lobjDocument.Add(New Paragraph("page two"))
        lobjDocument.Close()
        ' StampPdf takes the PDF bytes and returns new bytes, which are read back here.
        Dim lobjReader As New PdfReader(FileUpdate.StampPdf(lobjPdf.ToArray(), {"Filed", "Clerk"}, {"COURT"}, {"Received 2026-12-15"}, 8))
        Assert.Equal(2, lobjReader.NumberOfPages)
        For lintPage As Integer = 1 To 2
            Dim lstrStamps As String = ""
            ' Joins the normal appearance streams of every annotation on the page; in those
            ' streams text shows as PDF strings in parentheses, e.g. (Clerk).
            For Each lobjAnnotation As PdfObject In lobjReader.GetPageN(lintPage).GetAsArray(PdfName.Annots).ArrayList
                Dim lobjAppearance As PdfDictionary = CType(PdfReader.GetPdfObject(lobjAnnotation), PdfDictionary).GetAsDict(PdfName.Ap)
                lstrStamps &= Encoding.ASCII.GetString(PdfReader.GetStreamBytes(CType(PdfReader.GetPdfObject(lobjAppearance.Get(PdfName.N)), PRStream)))
            Next
            Assert.Contains("(Clerk)", lstrStamps)
            Assert.Contains("(COURT)", lstrStamps)
            Assert.Contains("(Received 2026-12-15)", lstrStamps)
        Next
    End Sub
End Class
