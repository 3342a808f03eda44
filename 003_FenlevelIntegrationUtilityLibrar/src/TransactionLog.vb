' Holds one request and response record and sends it as XML to a message queue. A caller fills the
' request side through the constructor or the properties, then calls Post with the response
' details. Post validates the required fields, serializes the whole object with
' Xml.SerializeObject, and puts the XML on UTIL_TRANSACTION_LOG_POST. The queue manager is the one
' named in the Environment.Xml config. RequestInputFields holds comma-separated name:value pairs
' that GetInputField reads back.
Imports System.Xml
Imports Fenlevel.Integration.Utility.Library.v4.InternalResource
Imports Microsoft.Practices.EnterpriseLibrary.Logging
Imports System.ComponentModel.DataAnnotations
Imports Fenlevel.Integration.Cryptography.Library.v4

Public Class TransactionLog

  ''' <summary>
  ''' Post refuses to run when this is non-empty, so an entry with an ID is treated as already
  ''' posted. Nothing shown here ever sets it.
  ''' </summary>
  Private mstrIDField As String = ""
  Private mstrRequestUserIDField As String = ""
  Private mstrRequestTypeField As String = ""
  Private mdtmRequestDateTimeField As DateTime? = Nothing
  Private mstrRequestSystemField As String = ""
  Private mstrRequestPurposeField As String = ""
  ''' <summary>
  ''' Expected format is comma-separated name:value pairs, as parsed by GetInputField. Post requires
  ''' it to be non-empty.
  ''' </summary>
  Private mstrRequestInputFieldsField As String = ""
  Private mstrResponseTypeField As String = ""
  Private mdtmResponseDateTimeField As DateTime? = Nothing
  Private mstrResponseDataDestinationField As String = ""
  Private mstrResponseDataDestinationIDField As String = ""
  Private mstrResponseDataDestinationLocationField As String = ""
  Private mstrResponseDataResultsField As String = ""
  Private mstrSecurityField As String = ""
  Private mstrCommentField As String = ""

  Public Sub New()

    'do nothing for serialization
  End Sub

  ''' <summary>
  ''' Fills only the request side and the response destination. The response type, time, results and
  ''' comment are supplied later through Post.
  ''' </summary>
  Public Sub New(ByVal astrRequestSystem As String, ByVal astrRequestPurpose As String, ByVal astrRequestType As String, ByVal adtmRequestDateTime As DateTime, ByVal astrRequestUserID As String, ByVal astrResponseDataDestination As String, ByVal astrResponseDataDestinationID As String, ByVal astrResponseDataDestinationLocation As String, Optional ByVal astrRequestInputFields As String = "", Optional ByVal astrSecurity As String = "")

    mdtmRequestDateTimeField = adtmRequestDateTime
    mstrRequestUserIDField = astrRequestUserID
    mstrRequestSystemField = astrRequestSystem
    mstrRequestPurposeField = astrRequestPurpose
    mstrRequestTypeField = astrRequestType
    mstrRequestInputFieldsField = astrRequestInputFields
    mstrResponseDataDestinationField = astrResponseDataDestination
    mstrResponseDataDestinationIDField = astrResponseDataDestinationID
    mstrResponseDataDestinationLocationField = astrResponseDataDestinationLocation
    mstrSecurityField = astrSecurity

  End Sub

  Public Property ID As String
    Get
      Return mstrIDField
    End Get
    Set(value As String)
      mstrIDField = value
    End Set
  End Property
  Public Property RequestSystem As String
    Get
      Return mstrRequestSystemField
    End Get
    Set(value As String)
      mstrRequestSystemField = value
    End Set
  End Property
  Public Property ResponseDataDestination As String
    Get
      Return mstrResponseDataDestinationField
    End Get
    Set(value As String)
      mstrResponseDataDestinationField = value
    End Set
  End Property

  Public Property ResponseDataDestinationID As String
    Get
      Return mstrResponseDataDestinationIDField
    End Get
    Set(value As String)
      mstrResponseDataDestinationIDField = value
    End Set
  End Property
  Public Property ResponseDataDestinationLocation As String
    Get
      Return mstrResponseDataDestinationLocationField
    End Get
    Set(value As String)
      mstrResponseDataDestinationLocationField = value
    End Set
  End Property

  Public Property RequestUserID As String
    Get
      Return mstrRequestUserIDField
    End Get
    Set(value As String)
      mstrRequestUserIDField = value
    End Set
  End Property
  Public Property RequestPurpose As String
    Get
      Return mstrRequestPurposeField
    End Get
    Set(value As String)
      mstrRequestPurposeField = value
    End Set
  End Property


  Public Property RequestType As String
    Get
      Return mstrRequestTypeField
    End Get
    Set(value As String)
      mstrRequestTypeField = value
    End Set
  End Property
  Public Property ResponseType As String
    Get
      Return mstrResponseTypeField
    End Get
    Set(value As String)
      mstrResponseTypeField = value
    End Set
  End Property

  Public Property RequestInputFields As String
    Get
      Return mstrRequestInputFieldsField
    End Get
    Set(value As String)
      mstrRequestInputFieldsField = value
    End Set
  End Property
  Public Property ResponseDataResults As String
    Get
      Return mstrResponseDataResultsField
    End Get
    Set(value As String)
      mstrResponseDataResultsField = value
    End Set
  End Property

  Public Property RequestDateTime As DateTime?
    Get
      Return mdtmRequestDateTimeField
    End Get
    Set(value As DateTime?)
      mdtmRequestDateTimeField = value
    End Set
  End Property

  Public Property ResponseDateTime As DateTime?
    Get
      Return mdtmResponseDateTimeField
    End Get
    Set(value As DateTime?)
      mdtmResponseDateTimeField = value
    End Set
  End Property

  Public Property Security As String
    Get
      Return mstrSecurityField
    End Get
    Set(value As String)
      mstrSecurityField = value
    End Set
  End Property

  Public Property Comment As String
    Get
      Return mstrCommentField
    End Get
    Set(value As String)
      mstrCommentField = value
    End Set
  End Property

  ''' <summary>
  ''' Returns the value of the first pair whose name equals astrFieldName exactly, or an empty
  ''' string. For example, "Acct:42,Region:East" with "Region" returns "East". A field listed
  ''' without a colon is skipped, and in "k:v:w" only "v" is returned.
  ''' </summary>
  Public Function GetInputField(ByVal astrFieldName As String) As String

    Dim strPairs() As String
    Dim intPairIndex As Integer
    Dim strPairCmps() As String

    strPairs = Split(mstrRequestInputFieldsField, ",")
    For intPairIndex = 0 To strPairs.Length - 1
      strPairCmps = Split(strPairs(intPairIndex), ":")
      ' The match is case-sensitive and includes any spaces, so " Region" after a comma will not
      ' match "Region".
      If strPairCmps(0) = astrFieldName Then
        If UBound(strPairCmps) > 0 Then
          Return strPairCmps(1)
        End If
      End If
    Next

    Return ""

  End Function

  ''' <summary>
  ''' Stores the response values, validates all required request and response fields, and then
  ''' queues the serialized object. Nothing is returned, and no ID is assigned here.
  ''' </summary>
  Public Sub Post(ByVal astrResponseType As String, ByVal adtmResponseDateTime As DateTime, ByVal astrResponseDataResult As String, Optional ByVal astrComment As String = "")

    ' These assignments happen before validation. If a check throws, the object still keeps the
    ' new response values.
    mdtmResponseDateTimeField = adtmResponseDateTime
    mstrResponseTypeField = astrResponseType
    mstrResponseDataResultsField = astrResponseDataResult
    mstrCommentField = astrComment

    If mstrIDField.Length > 0 Then
      Throw New Exception("This transaction log entry has already been posted")
    End If

    If mstrRequestSystemField.Length = 0 Then
      Throw New Exception("Request System is required")
    End If

    If mstrResponseDataDestinationField.Length = 0 Then
      Throw New Exception("Response data destination is required")
    End If

    If mstrRequestPurposeField.Length = 0 Then
      Throw New Exception("Request Purpose is required")
    End If

    If mstrRequestTypeField.Length = 0 Then
      Throw New Exception("Request Type is required")
    End If

    If mstrRequestInputFieldsField.Length = 0 Then
      Throw New Exception("Request Input Fields  is required")
    End If

    If mstrResponseDataResultsField.Length = 0 Then
      Throw New Exception("Response Data Results is required")
    End If

    If Not mdtmRequestDateTimeField.HasValue Then
      Throw New Exception("Request date is required")
    End If

    ' The queue manager name comes from the DefaultQueueManager/QueueManager element of
    ' Environment.Xml, and a missing element makes InnerText fail on Nothing.
    Dim strMqManager As String = ProgramExecution.GetConfigFile("Environment.Xml").DocumentElement.SelectSingleNode("DefaultQueueManager/QueueManager").InnerText

    ' Serializes the whole instance, so all public properties, including Security and Comment, are
    ' carried in the message. This relies on the public parameterless constructor.
    Dim objMessageOut As XmlDocument = Xml.SerializeObject(Me)

    MqSeries.PutMessage(strMqManager, "UTIL_TRANSACTION_LOG_POST", objMessageOut.OuterXml, True, False, "", "", "", False, "", "")
  End Sub
End Class
