Imports IBM.WMQ

Public Class TransactionLogTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so RunFolder.Use runs before every test in this
    ''' class.
    ''' </summary>
    Private ReadOnly mstrEnvFolder As String = RunFolder.Use()

    ''' <summary>
    ''' The request values are fixed so that each test depends only on the input-fields string.
    ''' </summary>
    Private Shared Function NewEntry(ByVal astrInputFields As String) As TransactionLog
        Return New TransactionLog("BILLING", "Audit", "Lookup", #12/1/2026 10:30:00 AM#, "user7", "Queue", "D1", "Here", astrInputFields)
    End Function

    <Fact>
    Public Sub InputFieldsAreNameValuePairs()
        ' Pairs are comma-separated Name:Value. When Type appears twice, the first value (A) wins.
        ' A name with no colon gives an empty string, and lookup is case-sensitive, so acct finds
        ' nothing.
        Dim lobjLog As TransactionLog = NewEntry("Acct:12,Type:A,Type:B,Flag")
        Assert.Equal("12", lobjLog.GetInputField("Acct"))
        Assert.Equal("A", lobjLog.GetInputField("Type"))
        Assert.Equal("", lobjLog.GetInputField("Flag"))
        Assert.Equal("", lobjLog.GetInputField("acct"))
    End Sub

    <Fact>
    Public Sub PostPutsTheEntryOnTheDefaultQueueManager()
        NewEntry("Acct:12").Post("Found", #12/1/2026 10:31:00 AM#, "3 rows", "ok")

        Dim lobjMessage As MQMessage = MqSeriesTests.TakeMessage("QM.TEST", "UTIL_TRANSACTION_LOG_POST")
        Assert.Equal(MQC.MQPER_PERSISTENT, lobjMessage.Persistence)
        ' The message body is the entry serialized as XML, read whole through DataLength and
        ' turned back into a TransactionLog.
        Dim lobjLog As TransactionLog = Xml.DeSerializeXmlToType(lobjMessage.ReadString(lobjMessage.DataLength), GetType(TransactionLog))
        Assert.Equal("BILLING", lobjLog.RequestSystem)
        Assert.Equal("12", lobjLog.GetInputField("Acct"))
        Assert.Equal("3 rows", lobjLog.ResponseDataResults)
        Assert.Equal(#12/1/2026 10:31:00 AM#, lobjLog.ResponseDateTime.Value)
    End Sub

    <Fact>
    Public Sub PostChecksRequiredFieldsAndRepeats()
        ' The messages are compared character for character, so any change to the wording of the
        ' checks in Post breaks these assertions.
        Assert.Equal("Request Input Fields  is required", Assert.Throws(Of Exception)(Sub() NewEntry("").Post("Found", Now, "r")).Message)
        Assert.Equal("Response Data Results is required", Assert.Throws(Of Exception)(Sub() NewEntry("A:1").Post("Found", Now, "")).Message)
        Dim lobjPosted As TransactionLog = NewEntry("A:1")
        ' A non-empty ID marks the entry as already posted, so Post rejects it even though its
        ' other fields are valid.
        lobjPosted.ID = "77"
        Assert.Equal("This transaction log entry has already been posted", Assert.Throws(Of Exception)(Sub() lobjPosted.Post("Found", Now, "r")).Message)
    End Sub
End Class
