' Wraps a remote service contract in a WCF client built on ClientBase. Each operation appears as a
' pair of methods. One method implements the interface and passes a request-message object through
' the base class's Channel proxy. The other is a flattened overload that fills that request
' message from plain arguments, calls the interface member through a cast of Me, and unwraps the
' one field the caller needs from the response. The client keeps no state of its own beyond the
' channel that ClientBase manages. Credentials travel inside every request message rather than
' being held by the client.
Option Strict On
Option Explicit On


Namespace InternalResourceSr
  
  ''' <summary>
  ''' DebuggerStepThrough makes the debugger step over these members, so stepping from caller code
  ''' goes straight past the wrappers to the channel call.
  ''' </summary>
  <System.Diagnostics.DebuggerStepThroughAttribute(),  _
   System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
  Public Class InternalResourceServiceClient
      Inherits System.ServiceModel.ClientBase(Of IInternalResourceService)
      Implements IInternalResourceService
    
    ''' <summary>
    ''' Takes the endpoint for IInternalResourceService from application configuration. ClientBase
    ''' throws InvalidOperationException when configuration holds no endpoint, or more than one
    ''' endpoint, for the contract.
    ''' </summary>
    Public Sub New()
      MyBase.New
    End Sub
    
    ''' <summary>
    ''' Picks one named endpoint element from configuration, which is needed when several endpoints
    ''' share this contract.
    ''' </summary>
    Public Sub New(ByVal endpointConfigurationName As String)
      MyBase.New(endpointConfigurationName)
    End Sub
    
    ''' <summary>
    ''' Keeps the binding and behaviors of the named endpoint but replaces its address with the
    ''' given URI string.
    ''' </summary>
    Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
      MyBase.New(endpointConfigurationName, remoteAddress)
    End Sub
    
    Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
      MyBase.New(endpointConfigurationName, remoteAddress)
    End Sub
    
    ''' <summary>
    ''' Needs no configuration at all, because both binding and address are supplied in code.
    ''' </summary>
    Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
      MyBase.New(binding, remoteAddress)
    End Sub
    
    ''' <summary>
    ''' EditorBrowsable Advanced hides this message-typed member from default IntelliSense listings,
    ''' steering callers toward the flattened overload below. The request object is handed to the
    ''' channel proxy unchanged.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function InternalResourceSr_IInternalResourceService_ProcessMessage(ByVal request As ProcessMessageRequestMessage) As ProcessMessageResponseMessage Implements IInternalResourceService.ProcessMessage
      Return MyBase.Channel.ProcessMessage(request)
    End Function
    
    ''' <summary>
    ''' Wraps the single string in a request message and returns only the ResponseMessage field of
    ''' the reply.
    ''' </summary>
    Public Function ProcessMessage(ByVal RequestMessage As String) As String
      Dim inValue As ProcessMessageRequestMessage = New ProcessMessageRequestMessage()
      inValue.RequestMessage = RequestMessage
      ' The call goes through the interface cast because the message-typed implementation is
      ' exposed under a different public name. The cast reaches it by its contract member instead.
      ' The same pattern repeats in every flattened overload below.
      Dim retVal As ProcessMessageResponseMessage = CType(Me,IInternalResourceService).ProcessMessage(inValue)
      Return retVal.ResponseMessage
    End Function
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function GetAccount(ByVal request As GetAccountRequestMessage) As XmlResponseMessage Implements IInternalResourceService.GetAccount
      Return MyBase.Channel.GetAccount(request)
    End Function
    
    ''' <summary>
    ''' UserID and Password are copied into the request on each call, so every operation
    ''' authenticates independently and no login state exists between calls. The reply is reduced to
    ''' its ResponseXml element.
    ''' </summary>
    Public Function GetAccount(ByVal AccountDomain As String, ByVal AccountName As String, ByVal Password As String, ByVal UserID As String) As System.Xml.XmlElement
      Dim inValue As GetAccountRequestMessage = New GetAccountRequestMessage()
      inValue.AccountDomain = AccountDomain
      inValue.AccountName = AccountName
      inValue.Password = Password
      inValue.UserID = UserID
      Dim retVal As XmlResponseMessage = CType(Me,IInternalResourceService).GetAccount(inValue)
      Return retVal.ResponseXml
    End Function
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function ExecuteSqlScalar(ByVal request As ExecuteSqlScalarRequestMessage) As StringResponseMessage Implements IInternalResourceService.ExecuteSqlScalar
      Return MyBase.Channel.ExecuteSqlScalar(request)
    End Function
    
    ''' <summary>
    ''' Parameters in every flattened overload are in alphabetical order rather than logical order,
    ''' here Database, ParametersArray, Password, Server, SqlStatement, UserID. Because nearly all
    ''' are strings, a positional call that swaps two of them still compiles, so named arguments are
    ''' the safer choice. The scalar result comes back as a string and any conversion is left to the
    ''' caller.
    ''' </summary>
    Public Function ExecuteSqlScalar(ByVal Database As String, ByVal ParametersArray() As String, ByVal Password As String, ByVal Server As String, ByVal SqlStatement As String, ByVal UserID As String) As String
      Dim inValue As ExecuteSqlScalarRequestMessage = New ExecuteSqlScalarRequestMessage()
      inValue.Database = Database
      inValue.ParametersArray = ParametersArray
      inValue.Password = Password
      inValue.Server = Server
      inValue.SqlStatement = SqlStatement
      inValue.UserID = UserID
      Dim retVal As StringResponseMessage = CType(Me,IInternalResourceService).ExecuteSqlScalar(inValue)
      Return retVal.Value
    End Function
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function ExecuteSqlQuery(ByVal request As ExecuteSqlQueryRequestMessage) As XmlResponseMessage Implements IInternalResourceService.ExecuteSqlQuery
      Return MyBase.Channel.ExecuteSqlQuery(request)
    End Function
    
    ''' <summary>
    ''' Mirrors ExecuteSqlScalar, but the statement goes into SqlXmlStatement rather than
    ''' SqlStatement, and the result is the ResponseXml element instead of a string.
    ''' </summary>
    Public Function ExecuteSqlQuery(ByVal Database As String, ByVal ParametersArray() As String, ByVal Password As String, ByVal Server As String, ByVal SqlXmlStatement As String, ByVal UserID As String) As System.Xml.XmlElement
      Dim inValue As ExecuteSqlQueryRequestMessage = New ExecuteSqlQueryRequestMessage()
      inValue.Database = Database
      inValue.ParametersArray = ParametersArray
      inValue.Password = Password
      inValue.Server = Server
      inValue.SqlXmlStatement = SqlXmlStatement
      inValue.UserID = UserID
      Dim retVal As XmlResponseMessage = CType(Me,IInternalResourceService).ExecuteSqlQuery(inValue)
      Return retVal.ResponseXml
    End Function
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function ExecuteSqlStoredProcedure(ByVal request As ExecuteSqlStoredProcedureRequestMessage) As XmlResponseMessage Implements IInternalResourceService.ExecuteSqlStoredProcedure
      Return MyBase.Channel.ExecuteSqlStoredProcedure(request)
    End Function
    
    ''' <summary>
    ''' Alphabetical ordering puts ExecuteStatement second, ahead of ParametersArray, which differs
    ''' from the two SQL methods above. Reordering arguments when switching between these calls is
    ''' easy to get wrong.
    ''' </summary>
    Public Function ExecuteSqlStoredProcedure(ByVal Database As String, ByVal ExecuteStatement As String, ByVal ParametersArray() As String, ByVal Password As String, ByVal Server As String, ByVal UserID As String) As System.Xml.XmlElement
      Dim inValue As ExecuteSqlStoredProcedureRequestMessage = New ExecuteSqlStoredProcedureRequestMessage()
      inValue.Database = Database
      inValue.ExecuteStatement = ExecuteStatement
      inValue.ParametersArray = ParametersArray
      inValue.Password = Password
      inValue.Server = Server
      inValue.UserID = UserID
      Dim retVal As XmlResponseMessage = CType(Me,IInternalResourceService).ExecuteSqlStoredProcedure(inValue)
      Return retVal.ResponseXml
    End Function
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function GetFile(ByVal request As GetFileRequestMessage) As StringResponseMessage Implements IInternalResourceService.GetFile
      Return MyBase.Channel.GetFile(request)
    End Function
    
    ''' <summary>
    ''' Returns the file content as the Value string of a StringResponseMessage, the same response
    ''' shape that ExecuteSqlScalar uses.
    ''' </summary>
    Public Function GetFile(ByVal FileName As String, ByVal Password As String, ByVal UserID As String) As String
      Dim inValue As GetFileRequestMessage = New GetFileRequestMessage()
      inValue.FileName = FileName
      inValue.Password = Password
      inValue.UserID = UserID
      Dim retVal As StringResponseMessage = CType(Me,IInternalResourceService).GetFile(inValue)
      Return retVal.Value
    End Function
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function PutFile(ByVal request As PutFileRequestMessage) As PutFileResponse Implements IInternalResourceService.PutFile
      Return MyBase.Channel.PutFile(request)
    End Function
    
    ''' <summary>
    ''' The contract returns a PutFileResponse, but this overload discards it and is a Sub. Success
    ''' is signalled only by the absence of an exception from the channel call.
    ''' </summary>
    Public Sub PutFile(ByVal FileBinaryEncodedString As String, ByVal FileName As String, ByVal Password As String, ByVal UserID As String)
      Dim inValue As PutFileRequestMessage = New PutFileRequestMessage()
      inValue.FileBinaryEncodedString = FileBinaryEncodedString
      inValue.FileName = FileName
      inValue.Password = Password
      inValue.UserID = UserID
      CType(Me,IInternalResourceService).PutFile(inValue)
    End Sub
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function GetMessageWarehouseEditResult(ByVal request As GetMessageWarehouseEditResultRequestMessage) As XmlResponseMessage Implements IInternalResourceService.GetMessageWarehouseEditResult
      Return MyBase.Channel.GetMessageWarehouseEditResult(request)
    End Function
    
    ''' <summary>
    ''' Looks up one edit result by EditResultID, while GetMessageWarehouseEditResults below filters
    ''' by several criteria.
    ''' </summary>
    Public Function GetMessageWarehouseEditResult(ByVal Database As String, ByVal EditResultID As String, ByVal Password As String, ByVal Server As String, ByVal UserID As String) As System.Xml.XmlElement
      Dim inValue As GetMessageWarehouseEditResultRequestMessage = New GetMessageWarehouseEditResultRequestMessage()
      inValue.Database = Database
      inValue.EditResultID = EditResultID
      inValue.Password = Password
      inValue.Server = Server
      inValue.UserID = UserID
      Dim retVal As XmlResponseMessage = CType(Me,IInternalResourceService).GetMessageWarehouseEditResult(inValue)
      Return retVal.ResponseXml
    End Function
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function GetMessageWarehouseEditResults(ByVal request As GetMessageWarehouseEditResultsRequestMessage) As XmlResponseMessage Implements IInternalResourceService.GetMessageWarehouseEditResults
      Return MyBase.Channel.GetMessageWarehouseEditResults(request)
    End Function
    
    ''' <summary>
    ''' OutstandingOnly is a real Boolean, unlike IncludeKeyFields in the next method. Integration,
    ''' ItemIdentification and MessageIdentification are passed through as given, and the filtering
    ''' applied to them is decided by the service.
    ''' </summary>
    Public Function GetMessageWarehouseEditResults(ByVal Database As String, ByVal Integration As String, ByVal ItemIdentification As String, ByVal MessageIdentification As String, ByVal OutstandingOnly As Boolean, ByVal Password As String, ByVal Server As String, ByVal UserID As String) As System.Xml.XmlElement
      Dim inValue As GetMessageWarehouseEditResultsRequestMessage = New GetMessageWarehouseEditResultsRequestMessage()
      inValue.Database = Database
      inValue.Integration = Integration
      inValue.ItemIdentification = ItemIdentification
      inValue.MessageIdentification = MessageIdentification
      inValue.OutstandingOnly = OutstandingOnly
      inValue.Password = Password
      inValue.Server = Server
      inValue.UserID = UserID
      Dim retVal As XmlResponseMessage = CType(Me,IInternalResourceService).GetMessageWarehouseEditResults(inValue)
      Return retVal.ResponseXml
    End Function
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function GetMessageWarehouseQueueProperties(ByVal request As GetMessageWarehouseQueuePropertiesRequestMessage) As XmlResponseMessage Implements IInternalResourceService.GetMessageWarehouseQueueProperties
      Return MyBase.Channel.GetMessageWarehouseQueueProperties(request)
    End Function
    
    ''' <summary>
    ''' IncludeKeyFields is typed String here even though its name reads like a flag. Whatever text
    ''' the caller passes is forwarded unchanged in the request.
    ''' </summary>
    Public Function GetMessageWarehouseQueueProperties(ByVal Database As String, ByVal IncludeKeyFields As String, ByVal Password As String, ByVal QueueName As String, ByVal QueuePropertiesID As String, ByVal Server As String, ByVal UserID As String) As System.Xml.XmlElement
      Dim inValue As GetMessageWarehouseQueuePropertiesRequestMessage = New GetMessageWarehouseQueuePropertiesRequestMessage()
      inValue.Database = Database
      inValue.IncludeKeyFields = IncludeKeyFields
      inValue.Password = Password
      inValue.QueueName = QueueName
      inValue.QueuePropertiesID = QueuePropertiesID
      inValue.Server = Server
      inValue.UserID = UserID
      Dim retVal As XmlResponseMessage = CType(Me,IInternalResourceService).GetMessageWarehouseQueueProperties(inValue)
      Return retVal.ResponseXml
    End Function
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function FileExists(ByVal request As FileExistsRequestMessage) As BooleanResponseMessage Implements IInternalResourceService.FileExists
      Return MyBase.Channel.FileExists(request)
    End Function
    
    ''' <summary>
    ''' Unwraps BooleanValue from the BooleanResponseMessage. Existence is checked on the service
    ''' side for the given Path, not on the local machine.
    ''' </summary>
    Public Function FileExists(ByVal Password As String, ByVal Path As String, ByVal UserID As String) As Boolean
      Dim inValue As FileExistsRequestMessage = New FileExistsRequestMessage()
      inValue.Password = Password
      inValue.Path = Path
      inValue.UserID = UserID
      Dim retVal As BooleanResponseMessage = CType(Me,IInternalResourceService).FileExists(inValue)
      Return retVal.BooleanValue
    End Function
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function FolderExists(ByVal request As FolderExistsRequestMessage) As BooleanResponseMessage Implements IInternalResourceService.FolderExists
      Return MyBase.Channel.FolderExists(request)
    End Function
    
    ''' <summary>
    ''' Same shape as FileExists, including the alphabetical Password, Path, UserID order and the
    ''' BooleanValue unwrapping.
    ''' </summary>
    Public Function FolderExists(ByVal Password As String, ByVal Path As String, ByVal UserID As String) As Boolean
      Dim inValue As FolderExistsRequestMessage = New FolderExistsRequestMessage()
      inValue.Password = Password
      inValue.Path = Path
      inValue.UserID = UserID
      Dim retVal As BooleanResponseMessage = CType(Me,IInternalResourceService).FolderExists(inValue)
      Return retVal.BooleanValue
    End Function
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function CreateFolder(ByVal request As CreateFolderRequestMessage) As CreateFolderResponse Implements IInternalResourceService.CreateFolder
      Return MyBase.Channel.CreateFolder(request)
    End Function
    
    ''' <summary>
    ''' CreateFolderResponse from the contract is dropped, so callers learn of failure only through
    ''' exceptions raised by the channel.
    ''' </summary>
    Public Sub CreateFolder(ByVal Password As String, ByVal Path As String, ByVal UserID As String)
      Dim inValue As CreateFolderRequestMessage = New CreateFolderRequestMessage()
      inValue.Password = Password
      inValue.Path = Path
      inValue.UserID = UserID
      CType(Me,IInternalResourceService).CreateFolder(inValue)
    End Sub
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function DeleteFolder(ByVal request As DeleteFolderRequestMessage) As DeleteFolderResponse Implements IInternalResourceService.DeleteFolder
      Return MyBase.Channel.DeleteFolder(request)
    End Function
    
    ''' <summary>
    ''' Recursive is placed between Path and UserID by the alphabetical ordering. Its effect on a
    ''' non-empty folder is determined by the service.
    ''' </summary>
    Public Sub DeleteFolder(ByVal Password As String, ByVal Path As String, ByVal Recursive As Boolean, ByVal UserID As String)
      Dim inValue As DeleteFolderRequestMessage = New DeleteFolderRequestMessage()
      inValue.Password = Password
      inValue.Path = Path
      inValue.Recursive = Recursive
      inValue.UserID = UserID
      CType(Me,IInternalResourceService).DeleteFolder(inValue)
    End Sub
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function DeleteFile(ByVal request As DeleteFileRequestMessage) As DeleteFileResponse Implements IInternalResourceService.DeleteFile
      Return MyBase.Channel.DeleteFile(request)
    End Function
    
    ''' <summary>
    ''' Like CreateFolder and DeleteFolder, this discards its typed response and returns nothing, so
    ''' a completed call with no exception is the only success signal.
    ''' </summary>
    Public Sub DeleteFile(ByVal Password As String, ByVal Path As String, ByVal UserID As String)
      Dim inValue As DeleteFileRequestMessage = New DeleteFileRequestMessage()
      inValue.Password = Password
      inValue.Path = Path
      inValue.UserID = UserID
      CType(Me,IInternalResourceService).DeleteFile(inValue)
    End Sub
  End Class
  
End Namespace
