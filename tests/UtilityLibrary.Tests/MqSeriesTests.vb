Imports System.Threading
Imports IBM.WMQ

Public Class MqSeriesTests
    Private Const QM As String = "QM.TEST"

    ''' <summary>
    ''' Takes the next message from a queue of the IBM MQ stand-in, as a consuming program would.
    ''' </summary>
    Public Shared Function TakeMessage(ByVal astrQueueManager As String, ByVal astrQueueName As String, Optional ByVal aintWaitMs As Integer = 0) As MQMessage
        ' Each call opens a new queue manager connection and the queue for shared input.
        Dim lobjQueue As MQQueue = New MQQueueManager(astrQueueManager).AccessQueue(astrQueueName, MQC.MQOO_INPUT_SHARED)
        ' With the default 0 the get does not wait, and an empty queue raises MQException with
        ' reason 2033, no message available.
        Dim lobjOptions As New MQGetMessageOptions With {.Options = MQC.MQGMO_WAIT, .WaitInterval = aintWaitMs}
        Dim lobjMessage As New MQMessage
        lobjQueue.Get(lobjMessage, lobjOptions)
        Return lobjMessage
    End Function

    <Fact>
    Public Sub MessageIdsConvertBetweenBytesHexAndText()
        ' Each byte becomes two uppercase hex digits: 10, 255, 0 gives "0AFF00".
        Assert.Equal("0AFF00", MqSeries.ConvertMessageIDToString(New Byte() {10, 255, 0}))
        Assert.Equal(New Byte() {10, 255, 0}, MqSeries.ConvertStringToMessageID("0AFF00"))
        ' The string overload converts each character's code: "A" is 41, "B" is 42 and a line feed
        ' is 0A.
        Assert.Equal("41420A", MqSeries.ConvertMessageIDToString("AB" & vbLf))
        Assert.Empty(MqSeries.ConvertStringToMessageID(""))
    End Sub

    <Fact>
    Public Sub PutMessageCanBeGotWithWhatWasSet()
        ' From the asserts below, the first flag makes the message persistent and the second makes
        ' it a reply; "0A0B" becomes the correlation ID.
        MqSeries.PutMessage(QM, "PUT.TEST", "first body", True, False, 7, "APP1", "", "", False, "0A0B")
        MqSeries.PutMessage(QM, "PUT.TEST", "second body", False, True)

        Dim lobjFirst As MQMessage = TakeMessage(QM, "PUT.TEST")
        Assert.Equal("first body", lobjFirst.ReadString(lobjFirst.DataLength))
        Assert.Equal(MQC.MQFMT_STRING, lobjFirst.Format)
        Assert.Equal(7, lobjFirst.Priority)
        Assert.Equal(MQC.MQPER_PERSISTENT, lobjFirst.Persistence)
        ' 8 is MQ's datagram message type.
        Assert.Equal(8, lobjFirst.MessageType)
        Assert.Equal(MQC.MQEI_UNLIMITED, lobjFirst.Expiry)
        ' Application identity data is padded with spaces to its 32-character field.
        Assert.Equal("APP1".PadRight(32), lobjFirst.ApplicationIdData)
        ' The two given bytes are followed by zero bytes in the fixed-length correlation ID.
        Assert.StartsWith("0A0B0000", MqSeries.ConvertMessageIDToString(lobjFirst.CorrelationId))

        Dim lobjSecond As MQMessage = TakeMessage(QM, "PUT.TEST")
        Assert.Equal("second body", lobjSecond.ReadString(lobjSecond.DataLength))
        Assert.Equal(0, lobjSecond.Priority)
        Assert.Equal(MQC.MQPER_NOT_PERSISTENT, lobjSecond.Persistence)
        Assert.Equal(MQC.MQMT_REPLY, lobjSecond.MessageType)
    End Sub

    <Fact>
    Public Sub PriorityOutsideZeroToNineIsRefused()
        Assert.Throws(Of Exception)(Sub() MqSeries.PutMessage(QM, "PRIORITY.TEST", "x", False, False, 10))
        Assert.Throws(Of Exception)(Sub() MqSeries.PutMessage(QM, "PRIORITY.TEST", "x", False, False, -1))
        ' Both refused puts left nothing on the queue, so the get raises.
        Assert.Throws(Of MQException)(Function() TakeMessage(QM, "PRIORITY.TEST"))
    End Sub

    <Fact>
    Public Sub RequestGetsTheReplyCorrelatedToIt()
        Dim lobjRequest As MQMessage = Nothing
        ' The responder reads the request and answers on its reply queue; a reply to another
        ' request, put first, must not be taken.
        Dim lobjResponder As New Thread(
            Sub()
                ' The responder waits up to ten seconds for the request, which is put only once
                ' the main thread calls PerformRequestReply.
                lobjRequest = TakeMessage(QM, "REQUEST.TEST", 10000)
                Dim lstrBody As String = lobjRequest.ReadString(lobjRequest.DataLength)
                ' This reply carries correlation ID 0102, which does not match the request, so the
                ' requester must skip it.
                MqSeries.PutMessage(QM, lobjRequest.ReplyToQueueName, "not yours", False, True, "", "", "", False, "0102")
                ' The real reply's correlation ID is the request's message ID, as hex text.
                MqSeries.PutMessage(QM, lobjRequest.ReplyToQueueName, "answer to " & lstrBody, False, True, "", "", "", False,
                                    MqSeries.ConvertMessageIDToString(lobjRequest.MessageId))
            End Sub)
        lobjResponder.Start()

        Assert.Equal("answer to question", MqSeries.PerformRequestReply(QM, "REQUEST.TEST", "REPLY.TEST", "question", 10, 30, "APP2"))
        lobjResponder.Join()
        Assert.Equal(MQC.MQMT_REQUEST, lobjRequest.MessageType)
        ' MQ counts expiry in tenths of a second, so 300 matches the 30 passed as the request's
        ' last numeric argument.
        Assert.Equal(300, lobjRequest.Expiry)
        Assert.Equal("APP2".PadRight(32), lobjRequest.ApplicationIdData)
        ' The skipped reply is still on the reply queue after the request has been answered.
        Assert.Equal("not yours", TakeMessage(QM, "REPLY.TEST").ReadString(9))
    End Sub

    <Fact>
    Public Sub RequestWithoutReplyRaises()
        ' No responder runs, so the wait ends with MQ reason 2033 in the error.
        Dim lobjError As Exception = Assert.ThrowsAny(Of Exception)(Function() MqSeries.PerformRequestReply(QM, "NOREPLY.TEST", "NOREPLY.REPLY", "anyone?", 1, 30))
        Assert.Contains("2033", lobjError.Message)
        ' The unanswered request stays on the request queue.
        Assert.Equal("anyone?", TakeMessage(QM, "NOREPLY.TEST").ReadString(7))
    End Sub
End Class
