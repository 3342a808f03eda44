' Wraps the IBM MQ .NET client to put text messages on a queue and to send a request and wait for
' its correlated reply, and converts message IDs between bytes and hex text. Each public call
' opens its own queue manager connection through GetOutputQueue, which calls GetQueueManager, and
' closes and disconnects it before it returns. The connection handle travels back through ByRef
' parameters, so the caller always releases the latest connection even after reconnects. With
' keep-alive set, connecting, opening the output queue and getting the reply are retried by
' recursion with a counter, and final failures go to the application event log through
' ProgramExecution.
Imports IBM
Imports IBM.WMQ
Imports IBM.WMQ.MQC

Public Class MqSeries

    ''' <summary>
    ''' Builds the text two uppercase hex digits per byte, so {10, 255} gives "0AFF". An empty array
    ''' has an upper bound of -1, so the loop never runs and "" is returned.
    ''' </summary>
    Shared Function ConvertMessageIDToString(ByRef abytMessageID() As Byte) As String

        Dim lintUpperBound, lintCounter As Integer
        Dim lstrMessageID As String

        lintUpperBound = UBound(abytMessageID)
        ConvertMessageIDToString = ""
        For lintCounter = 0 To lintUpperBound
            ' Hex drops the leading zero, so a byte of 10 gives "A" and the padding below makes it
            ' "0A"; without it the text could not be split back into pairs.
            lstrMessageID = Hex(abytMessageID(lintCounter))
            If Len(lstrMessageID) < 2 Then
                lstrMessageID = "0" & lstrMessageID
            End If
            ConvertMessageIDToString &= lstrMessageID
        Next

    End Function

    ''' <summary>
    ''' Treats each character's Asc code as one byte, so "A" (65) gives "41". A character whose code
    ''' falls outside 0–255 makes CByte throw.
    ''' </summary>
    Shared Function ConvertMessageIDToString(ByRef astrMessageID As String) As String

        Dim lintUpperBound, lintCounter As Integer
        Dim lstrMessageID As String


        lintUpperBound = Len(astrMessageID)
        ConvertMessageIDToString = ""
        For lintCounter = 1 To lintUpperBound
            lstrMessageID = Hex(CByte(Asc(Mid(astrMessageID, lintCounter, 1))))
            If Len(lstrMessageID) < 2 Then
                lstrMessageID = "0" & lstrMessageID
            End If
            ConvertMessageIDToString &= lstrMessageID
        Next

    End Function

    ''' <summary>
    ''' Reverses the byte overload: "0AFF" is read as the pairs "0A" and "FF", giving {&amp;H0A,
    ''' &amp;HFF}. The input is expected to be an even-length run of hex digits.
    ''' </summary>
    Shared Function ConvertStringToMessageID(ByRef astrMessageID As String) As Byte()

        Dim lintStringLen, lintByteCount, lintChrCounter As Integer
        Dim lbytOutput() As Byte
        Dim lstrChars As String

        lintStringLen = Len(astrMessageID)
        ' The array holds one byte per pair of characters. An empty string gives an upper bound of
        ' -1, which is an empty array, and the loop never runs.
        ReDim lbytOutput(CInt(lintStringLen / 2) - 1)
        lintByteCount = 0
        For lintChrCounter = 1 To lintStringLen Step 2
            lstrChars = Mid(astrMessageID, lintChrCounter, 2)
            ' Prefixing "&H" makes CByte parse the pair as hex; a pair that is not hex makes it
            ' throw.
            lbytOutput(lintByteCount) = CByte("&H" & lstrChars)
            lintByteCount += 1
        Next
        Return lbytOutput

    End Function

    ''' <summary>
    ''' Same as the full overload with the priority fixed at 0.
    ''' </summary>
    Shared Sub PutMessage(ByVal astrQueueManager As String, ByVal astrQueueName As String, ByVal astrMessageBody As String, _
                          ByVal ablnPersistant As Boolean, ByVal ablnReply As Boolean, _
                          Optional ByVal astrApplicationIdentityData As String = "", Optional ByVal astrChannel As String = "", Optional ByVal astrConName As String = "", Optional ByVal ablnKeepAlive As Boolean = False, _
                          Optional ByVal astrCorrelationID As String = "", Optional ByVal astrRemoteQueueManager As String = "")

        PutMessage(astrQueueManager, astrQueueName, astrMessageBody, ablnPersistant, ablnReply, 0, astrApplicationIdentityData, astrChannel, astrConName, ablnKeepAlive, astrCorrelationID, astrRemoteQueueManager)

    End Sub


    ''' <summary>
    ''' Puts one string message without syncpoint, so it is committed at once; it can be a reply or
    ''' a datagram and persistent or not. The priority must lie in 0–9.
    ''' </summary>
    Shared Sub PutMessage(ByVal astrQueueManager As String, ByVal astrQueueName As String, ByVal astrMessageBody As String, _
                          ByVal ablnPersistant As Boolean, ByVal ablnReply As Boolean, ByVal aintPriority As Integer, _
                          Optional ByVal astrApplicationIdentityData As String = "", Optional ByVal astrChannel As String = "", Optional ByVal astrConName As String = "", Optional ByVal ablnKeepAlive As Boolean = False, _
                           Optional ByVal astrCorrelationID As String = "", Optional ByVal astrRemoteQueueManager As String = "")

        Dim lobjQueueManager As MQQueueManager = Nothing
        ' Opened before the Try on purpose: if this fails, GetOutputQueue has already dropped its
        ' own connection, and there would be nothing here to close.
        Dim lobjQueue As MQQueue = GetOutputQueue(astrQueueName, astrQueueManager, lobjQueueManager, astrChannel, astrConName, ablnKeepAlive, 0, astrRemoteQueueManager)
        ' The queue and the connection are released also when the put fails or is refused.
        Try
            Dim lobjQueueOptions As MQPutMessageOptions = New MQPutMessageOptions
            Dim lobjMessage As MQMessage = New MQMessage

            ' Setting the identity context is what allows ApplicationIdData to be written on the
            ' message below.
            lobjQueueOptions.Options = MQC.MQPMO_SET_IDENTITY_CONTEXT Or MQC.MQPMO_NO_SYNCPOINT

            ' Checked inside the Try, so a bad priority still reaches the Finally, which closes
            ' the queue that is already open.
            If aintPriority < 0 Or aintPriority > 9 Then
                Throw New Exception("Invalid priority.  Only values 0 - 9 are allowed")
            End If

            lobjMessage.Format = MQC.MQFMT_STRING
            lobjMessage.Priority = aintPriority

            If ablnReply Then
                lobjMessage.MessageType = MQC.MQMT_REPLY
            Else
                lobjMessage.MessageType = MQC.MQMT_DATAGRAM   ' Means no reply required
            End If
            If ablnPersistant Then
                lobjMessage.Persistence = MQC.MQPER_PERSISTENT
            Else
                lobjMessage.Persistence = MQC.MQPER_NOT_PERSISTENT
            End If
            ' Every message is marked with coded character set 1208 (UTF-8), whatever the body
            ' holds.
            lobjMessage.CharacterSet = 1208

            If Len(astrApplicationIdentityData) > 0 Then
                ' "APP" gets 29 spaces, for 32 characters in all. A value longer than 32
                ' characters makes the length negative, so Left throws, and the Finally still
                ' releases the queue.
                astrApplicationIdentityData &= Left("                                ", 32 - Len(astrApplicationIdentityData)) ' pad out to 32 char w spaces. non pad values can cause problems (only effects accp)
                lobjMessage.ApplicationIdData = astrApplicationIdentityData
            End If

            If astrCorrelationID.Length > 0 Then
                Try
                    ' Expects the hex text made by ConvertMessageIDToString. A failed conversion
                    ' is swallowed, and the message goes out without a correlation ID.
                    lobjMessage.CorrelationId = ConvertStringToMessageID(astrCorrelationID)
                Catch ex As Exception
                    ' just leave it blank
                End Try
            End If


            lobjMessage.WriteString(astrMessageBody)

            lobjQueue.Put(lobjMessage, lobjQueueOptions)
        Finally
            ' The queue is closed before its connection; the manager is closed, then disconnected.
            lobjQueue.Close()
            lobjQueueManager.Close()
            lobjQueueManager.Disconnect()
        End Try

    End Sub


    ''' <summary>
    ''' Puts a persistent request that names astrReplyQueueName as its reply-to queue, then waits up
    ''' to aintWaitSeconds for the reply whose correlation ID equals the request's message ID. It
    ''' returns the reply body as text.
    ''' </summary>
    Shared Function PerformRequestReply(ByVal astrQueueManager As String, ByVal astrRequestQueueName As String, ByVal astrReplyQueueName As String, _
                                        ByVal astrMessageBody As String, ByVal aintWaitSeconds As Integer, ByVal aintExpirySeconds As Integer, _
                                        Optional ByVal astrApplicationIdentityData As String = "", Optional ByVal astrChannel As String = "", Optional ByVal astrConName As String = "", Optional ByVal ablnKeepAlive As Boolean = False) _
                                          As String

        Dim lobjQueueManager As MQQueueManager = Nothing
        Dim lobjPutQueueOptions As MQPutMessageOptions = New MQPutMessageOptions
        Dim lobjReadQueueOptions As MQGetMessageOptions = New MQGetMessageOptions
        Dim lobjMessage As MQMessage = New MQMessage
        Dim lobjReplyMessage As MQMessage = New MQMessage
        Dim ldtmStartTime As Date

        ' Taken before the connection is made, so the slow-call warning at the end counts
        ' connecting, putting and waiting.
        ldtmStartTime = Now()

        ' Access Request Queue For Put operation
        Dim lobjRequestQueue As MQQueue = GetOutputQueue(astrRequestQueueName, astrQueueManager, lobjQueueManager, astrChannel, astrConName, ablnKeepAlive)

        ' Declared outside the Try so that the Catch can tell whether the reply queue was opened
        ' before the failure.
        Dim lobjReplyQueue As MQQueue = Nothing
        Try
            ' Access Reply Queue For Get operation
            lobjReplyQueue = lobjQueueManager.AccessQueue(astrReplyQueueName, MQC.MQOO_INPUT_SHARED Or MQC.MQOO_FAIL_IF_QUIESCING)

            'Create message and set properties(MQMessage)
            lobjPutQueueOptions.Options = MQC.MQPMO_SET_IDENTITY_CONTEXT Or MQC.MQPMO_NO_SYNCPOINT

            lobjMessage.Format = MQC.MQFMT_STRING
            lobjMessage.MessageType = MQMT_REQUEST
            lobjMessage.Persistence = MQC.MQPER_PERSISTENT
            lobjMessage.CharacterSet = 1208

            If Len(astrApplicationIdentityData) > 0 Then
                astrApplicationIdentityData &= Left("                                ", 32 - Len(astrApplicationIdentityData)) ' pad out to 32 char w spaces. non pad values can cause problems (only effects accp)
                lobjMessage.ApplicationIdData = astrApplicationIdentityData
            End If
            lobjMessage.WriteString(astrMessageBody)
            lobjMessage.ReplyToQueueManagerName = astrQueueManager
            lobjMessage.ReplyToQueueName = astrReplyQueueName
            ' MQ counts expiry in tenths of a second, so 30 seconds becomes 300.
            lobjMessage.Expiry = aintExpirySeconds * 10   ' tenths of second

            ' Put message on Request Queue
            lobjRequestQueue.Put(lobjMessage, lobjPutQueueOptions)
        Catch ex As Exception
            ' The request queue and the connection are released before the error goes on.
            If Not lobjReplyQueue Is Nothing Then lobjReplyQueue.Close()
            ' The error is thrown again once everything is released, so the caller sees the
            ' original failure.
            lobjRequestQueue.Close()
            lobjQueueManager.Close()
            lobjQueueManager.Disconnect()
            Throw
        End Try

        'Read the answer on Reply Queue
        lobjReadQueueOptions.Options = MQC.MQGMO_WAIT Or MQC.MQGMO_NO_SYNCPOINT Or MQC.MQGMO_FAIL_IF_QUIESCING
        lobjReadQueueOptions.MatchOptions = MQC.MQMO_MATCH_CORREL_ID
        ' This must follow the put, because the queue manager assigns the request's message ID
        ' during the put.
        lobjReplyMessage.CorrelationId = lobjMessage.MessageId    ' MessageID of the request is used as CorrelationID to retrieve a reply
        ' 15 seconds becomes 15000; with MQGMO_WAIT the get blocks up to this long for a matching
        ' message.
        lobjReadQueueOptions.WaitInterval = aintWaitSeconds * 1000   ' milliseconds

        Try
            ' Both queue variables and the manager are passed ByRef. After a reconnect they hold
            ' the new objects, so the cleanup below closes the live connection and not the dropped
            ' one.
            lobjReplyMessage = GetCorrelatedReply(lobjReplyQueue, lobjQueueManager, lobjReplyMessage, lobjReadQueueOptions, astrQueueManager, astrChannel, astrConName, ablnKeepAlive)
        Catch ex As Exception
            lobjReplyQueue.Close()
            lobjRequestQueue.Close()
            lobjQueueManager.Close()
            lobjQueueManager.Disconnect()
            ' Replaces the failure with a new error whose description is the full text of the
            ' original exception.
            Err.Raise(-1, "MqSeries.PerformRequestReply", ex.ToString)
        End Try

        lobjReplyQueue.Close()
        lobjRequestQueue.Close()
        lobjQueueManager.Close()
        lobjQueueManager.Disconnect()

        ' DataLength is the whole unread body, so ReadString returns the complete reply.
        Dim lintDataLength As Integer = lobjReplyMessage.DataLength()
        Dim lstrResponse As String = lobjReplyMessage.ReadString(lintDataLength)     ' Reply

        ' DateDiff counts second boundaries crossed, so a call lasting from 0.9 s to 61.1 s counts
        ' as 61 and is logged as a warning, while the reply is still returned.
        If DateDiff(DateInterval.Second, ldtmStartTime, Now()) > 60 Then
            ProgramExecution.LogApplicationEvent("RequestReplyMsg took " & DateDiff(DateInterval.Second, ldtmStartTime, Now()) & " seconds." & ControlChars.NewLine & "RequestReplyMsg", EventLogEntryType.Warning, "")
        End If

        Return lstrResponse

    End Function

    ''' <summary>
    ''' Gets the correlated reply. With keep-alive set, each failed get drops the connection,
    ''' reconnects, reopens the reply queue and tries again. The message object keeps the
    ''' correlation ID the caller set, and the same get options are reused, so every retry matches
    ''' the same request.
    ''' </summary>
    Private Shared Function GetCorrelatedReply(ByRef aobjReplyQueue As MQQueue, ByRef aobjQMgr As MQQueueManager, ByVal aobjRepMsg As MQMessage, _
                                             ByVal aobjGetOpts As MQGetMessageOptions, ByVal astrQueueManager As String, astrChannel As String, _
                                             astrConName As String, ByVal ablnKeepAlive As Boolean, _
                                             Optional ByVal aintRetryCount As Integer = 0) As MQMessage
        Try
            aobjReplyQueue.Get(aobjRepMsg, aobjGetOpts)
            Return aobjRepMsg
        Catch ex As Exception
            ' With keep-alive off, any get failure is logged and thrown at once. With it on, a
            ' failure whose full text equals this exact string is also thrown without a reconnect.
            If Not ablnKeepAlive Or ex.ToString = "CompCode: 2, Reason: 2033" Then
                ProgramExecution.LogApplicationEvent("Error on Get of Reply. Not KeepAlive or 2033: RetryCount=" & aintRetryCount & " : " & ex.Message & ControlChars.NewLine & "GetCorrelatedReply", EventLogEntryType.Error, "")
                Throw ex
            Else
                ' Retry counts 0 to 9 each reconnect, and the get at count 10 throws, which makes
                ' eleven gets at most.
                If aintRetryCount < 10 Then
                    ProgramExecution.LogApplicationEvent("Attempting to reconnect: RetryCount=" & aintRetryCount & " : " & ex.Message & ControlChars.NewLine & "GetCorrelatedReply", EventLogEntryType.Warning, "")
                    'Drop the old connection, then grab new Qmanager and new Replyqueue using existing Correlation ID of the request.
                    'Both come back to the caller through the ByRef parameters, so the caller closes the new ones.
                    Try
                        aobjQMgr.Disconnect()
                        aobjQMgr.Close()
                    Catch exDisconnect As Exception
                        ' A broken connection may refuse to disconnect; the new one is made all the same.
                    End Try
                    ' A count of 1 makes GetQueueManager sleep a second before each try. With
                    ' keep-alive it runs counts 1 to 5, which is five connection attempts per
                    ' reconnect.
                    aobjQMgr = GetQueueManager(astrQueueManager, astrChannel, astrConName, ablnKeepAlive, 1)
                    ' Reads the name from the old queue object, which is kept until here, and
                    ' reopens it for shared input on the new connection.
                    aobjReplyQueue = aobjQMgr.AccessQueue(aobjReplyQueue.Name, MQC.MQOO_INPUT_SHARED Or MQC.MQOO_FAIL_IF_QUIESCING)
                    ProgramExecution.LogApplicationEvent("Attempting another get on Reply Queue: RetryCount=" & aintRetryCount, EventLogEntryType.Warning, "")
                    Return GetCorrelatedReply(aobjReplyQueue, aobjQMgr, aobjRepMsg, aobjGetOpts, astrQueueManager, astrChannel, astrConName, ablnKeepAlive, (aintRetryCount + 1))
                Else
                    ProgramExecution.LogApplicationEvent("Exceeded retries on Reply Get: RetryCount=" & aintRetryCount, EventLogEntryType.Warning, "")
                    Throw ex
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Connects, then opens the named queue using the open options as written, with
    ''' astrRemoteQueueManager as the target queue manager; Nothing is passed when no target is
    ''' given. The connection is handed back through aobjQueueManager.
    ''' </summary>
    Private Shared Function GetOutputQueue(ByVal astrQueueName As String, ByVal astrQueueManager As String, _
                                            Optional ByRef aobjQueueManager As MQQueueManager = Nothing, _
                                            Optional ByVal astrChannel As String = "", Optional ByVal astrConName As String = "", _
                                            Optional ByVal ablnKeepAlive As Boolean = False, Optional ByVal aintRetryCount As Integer = 0, _
                                            Optional ByVal astrRemoteQueueManager As String = Nothing) _
                                                    As MQQueue

        ' Made outside the Try, so connection failures come straight from GetQueueManager after
        ' its own retries and are not counted here.
        aobjQueueManager = GetQueueManager(astrQueueManager, astrChannel, astrConName, ablnKeepAlive)

        Try
            Return aobjQueueManager.AccessQueue(astrQueueName, 9232, astrRemoteQueueManager, vbNullString, vbNullString)
        Catch ex As Exception
            ' On a failed open the connection is dropped and cleared, and each retry makes a fresh
            ' one.
            If Not aobjQueueManager Is Nothing Then
                aobjQueueManager.Disconnect()
                aobjQueueManager.Close()
                aobjQueueManager = Nothing
            End If

            ' Counts 0 to 5 give up to six opens with keep-alive. Each retry calls GetQueueManager
            ' with count 0, so its connection retries start over every time.
            If ablnKeepAlive And aintRetryCount < 5 Then
                Return GetOutputQueue(astrQueueName, astrQueueManager, aobjQueueManager, astrChannel, astrConName, ablnKeepAlive, aintRetryCount + 1, astrRemoteQueueManager)
            Else
                ProgramExecution.LogApplicationEvent("Error Connecting to Queue : RetryCount=" & aintRetryCount & " : " & ex.Message, EventLogEntryType.Warning, "")
                Throw ex
            End If
        End Try

    End Function


    ''' <summary>
    ''' Returns a new connection and never reuses one.
    ''' </summary>
    Private Shared Function GetQueueManager(ByVal astrQueueManager As String, Optional ByVal astrChannel As String = "", _
                                            Optional ByVal astrConName As String = "", Optional ByVal ablnKeepAlive As Boolean = False, Optional ByVal aintRetryCount As Integer = 0) As MQQueueManager
        ' Only retries wait; the first attempt is made at once.
        If aintRetryCount > 0 Then
            Threading.Thread.Sleep(1000)
        End If

        Try
            ' A client connection is made only when both the channel and the connection name are
            ' given; otherwise only the queue manager name is passed.
            If astrChannel.Length > 0 And astrConName.Length > 0 Then
                Return New MQQueueManager(astrQueueManager, astrChannel, astrConName)
            Else
                Return New MQQueueManager(astrQueueManager)
            End If

        Catch ex As Exception
            ' With keep-alive, counts 0 to 5 give six attempts; without it the first failure is
            ' logged and thrown.
            If ablnKeepAlive And aintRetryCount < 5 Then
                Return GetQueueManager(astrQueueManager, astrChannel, astrConName, ablnKeepAlive, aintRetryCount + 1)
            Else
                ProgramExecution.LogApplicationEvent("Error Connecting to QueueManager : RetryCount=" & aintRetryCount & " : " & ex.Message & ControlChars.NewLine & "GetQueueManager", EventLogEntryType.Warning, "")
                Throw ex
            End If
        End Try

    End Function


End Class
