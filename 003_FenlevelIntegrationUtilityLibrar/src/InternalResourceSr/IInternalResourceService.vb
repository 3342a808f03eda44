' Declares the client-side service contract for a remote SOAP service. The service processes
' messages, looks up accounts and runs SQL scalar, query and stored-procedure requests. It also
' reads, writes, checks and deletes files and folders, and reads message-warehouse edit results
' and queue properties. Every operation takes one request-message object and returns one
' response-message object, and several operations share the XML, string and Boolean response
' types. WCF builds a proxy or channel from this interface and sends each call with the Action URI
' on its attribute; the interface holds no state and needs no call order.
Option Strict On
Option Explicit On


Namespace InternalResourceSr
    
    ''' <summary>
    ''' The contract Namespace sets the XML namespace of the service's messages. ConfigurationName
    ''' is the value an endpoint's contract setting in the application configuration must name for
    ''' WCF to bind that endpoint to this interface, so renaming either without changing the service
    ''' or the configuration breaks the binding.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://www.services.example/InternalResource", ConfigurationName:="InternalResourceSr.IInternalResourceService")>  _
    Public Interface IInternalResourceService
        
        ''' <summary>
        ''' WCF sends the Action URI as the SOAP action header and the service dispatches on it,
        ''' while the reply must carry the ReplyAction URI. Both strings must therefore stay exactly
        ''' as the service publishes them or the call fails. XmlSerializerFormat makes the request
        ''' and response types go through XmlSerializer rather than DataContractSerializer, and
        ''' SupportFaults extends that to fault details.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.services.example/InternalResource/ProcessMessage", ReplyAction:="http://www.services.example/InternalResource/ProcessMessageResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function ProcessMessage(ByVal request As Fenlevel.Integration.Utility.Library.v4.InternalResourceSr.ProcessMessageRequestMessage) As Fenlevel.Integration.Utility.Library.v4.InternalResourceSr.ProcessMessageResponseMessage
        
        ''' <summary>
        ''' Account lookup answers with XmlResponseMessage, the same result type as the SQL query,
        ''' stored procedure and message-warehouse operations.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.services.example/InternalResource/GetAccount", ReplyAction:="http://www.services.example/InternalResource/GetAccountResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetAccount(ByVal request As Fenlevel.Integration.Utility.Library.v4.InternalResourceSr.GetAccountRequestMessage) As Fenlevel.Integration.Utility.Library.v4.InternalResourceSr.XmlResponseMessage
        
        ''' <summary>
        ''' Scalar SQL results come back as StringResponseMessage, the type GetFile also returns.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.services.example/InternalResource/ExecuteSqlScalar", ReplyAction:="http://www.services.example/InternalResource/ExecuteSqlScalarResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function ExecuteSqlScalar(ByVal request As Fenlevel.Integration.Utility.Library.v4.InternalResourceSr.ExecuteSqlScalarRequestMessage) As Fenlevel.Integration.Utility.Library.v4.InternalResourceSr.StringResponseMessage
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.services.example/InternalResource/ExecuteSqlQuery", ReplyAction:="http://www.services.example/InternalResource/ExecuteSqlQueryResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function ExecuteSqlQuery(ByVal request As Fenlevel.Integration.Utility.Library.v4.InternalResourceSr.ExecuteSqlQueryRequestMessage) As Fenlevel.Integration.Utility.Library.v4.InternalResourceSr.XmlResponseMessage
        
        ''' <summary>
        ''' Stored-procedure execution has its own request type but shares ExecuteSqlQuery's
        ''' XmlResponseMessage result type.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.services.example/InternalResource/ExecuteSqlStoredProcedure", ReplyAction:="http://www.services.example/InternalResource/ExecuteSqlStoredProcedureResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function ExecuteSqlStoredProcedure(ByVal request As Fenlevel.Integration.Utility.Library.v4.InternalResourceSr.ExecuteSqlStoredProcedureRequestMessage) As Fenlevel.Integration.Utility.Library.v4.InternalResourceSr.XmlResponseMessage
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.services.example/InternalResource/GetFile", ReplyAction:="http://www.services.example/InternalResource/GetFileResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetFile(ByVal request As Fenlevel.Integration.Utility.Library.v4.InternalResourceSr.GetFileRequestMessage) As Fenlevel.Integration.Utility.Library.v4.InternalResourceSr.StringResponseMessage
        
        ''' <summary>
        ''' Unlike the shared response types, PutFile, CreateFolder, DeleteFolder and DeleteFile
        ''' each return their own response type, named without the Message suffix.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.services.example/InternalResource/PutFile", ReplyAction:="http://www.services.example/InternalResource/PutFileResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function PutFile(ByVal request As Fenlevel.Integration.Utility.Library.v4.InternalResourceSr.PutFileRequestMessage) As Fenlevel.Integration.Utility.Library.v4.InternalResourceSr.PutFileResponse
        
        ''' <summary>
        ''' The ReplyAction is split only to fit the line. The two literals join into
        ''' .../GetMessageWarehouseEditResultResponse, and that joined value is what must match the
        ''' service.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.services.example/InternalResource/GetMessageWarehouseEditResult", ReplyAction:="http://www.services.example/InternalResource/GetMessageWarehouseEditResultRespons"& _ 
            "e"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetMessageWarehouseEditResult(ByVal request As Fenlevel.Integration.Utility.Library.v4.InternalResourceSr.GetMessageWarehouseEditResultRequestMessage) As Fenlevel.Integration.Utility.Library.v4.InternalResourceSr.XmlResponseMessage
        
        ''' <summary>
        ''' Differs from the single-result operation only by the trailing s in its name, Action and
        ''' request type; its ReplyAction is joined from two literals the same way.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.services.example/InternalResource/GetMessageWarehouseEditResults", ReplyAction:="http://www.services.example/InternalResource/GetMessageWarehouseEditResultsRespons"& _ 
            "e"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetMessageWarehouseEditResults(ByVal request As Fenlevel.Integration.Utility.Library.v4.InternalResourceSr.GetMessageWarehouseEditResultsRequestMessage) As Fenlevel.Integration.Utility.Library.v4.InternalResourceSr.XmlResponseMessage
        
        ''' <summary>
        ''' Here the literal is split inside a word: GetMessageWarehouseQueueProperti plus
        ''' esResponse gives GetMessageWarehouseQueuePropertiesResponse.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.services.example/InternalResource/GetMessageWarehouseQueueProperties", ReplyAction:="http://www.services.example/InternalResource/GetMessageWarehouseQueueProperti"& _ 
            "esResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetMessageWarehouseQueueProperties(ByVal request As Fenlevel.Integration.Utility.Library.v4.InternalResourceSr.GetMessageWarehouseQueuePropertiesRequestMessage) As Fenlevel.Integration.Utility.Library.v4.InternalResourceSr.XmlResponseMessage
        
        ''' <summary>
        ''' Existence checks for files and folders both answer with BooleanResponseMessage.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.services.example/InternalResource/FileExists", ReplyAction:="http://www.services.example/InternalResource/FileExistsResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function FileExists(ByVal request As Fenlevel.Integration.Utility.Library.v4.InternalResourceSr.FileExistsRequestMessage) As Fenlevel.Integration.Utility.Library.v4.InternalResourceSr.BooleanResponseMessage
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.services.example/InternalResource/FolderExists", ReplyAction:="http://www.services.example/InternalResource/FolderExistsResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function FolderExists(ByVal request As Fenlevel.Integration.Utility.Library.v4.InternalResourceSr.FolderExistsRequestMessage) As Fenlevel.Integration.Utility.Library.v4.InternalResourceSr.BooleanResponseMessage
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.services.example/InternalResource/CreateFolder", ReplyAction:="http://www.services.example/InternalResource/CreateFolderResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function CreateFolder(ByVal request As Fenlevel.Integration.Utility.Library.v4.InternalResourceSr.CreateFolderRequestMessage) As Fenlevel.Integration.Utility.Library.v4.InternalResourceSr.CreateFolderResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.services.example/InternalResource/DeleteFolder", ReplyAction:="http://www.services.example/InternalResource/DeleteFolderResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function DeleteFolder(ByVal request As Fenlevel.Integration.Utility.Library.v4.InternalResourceSr.DeleteFolderRequestMessage) As Fenlevel.Integration.Utility.Library.v4.InternalResourceSr.DeleteFolderResponse
        
        ''' <summary>
        ''' DeleteFile and FileExists are independent calls, and the contract requires no existence
        ''' check before a delete.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.services.example/InternalResource/DeleteFile", ReplyAction:="http://www.services.example/InternalResource/DeleteFileResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function DeleteFile(ByVal request As Fenlevel.Integration.Utility.Library.v4.InternalResourceSr.DeleteFileRequestMessage) As Fenlevel.Integration.Utility.Library.v4.InternalResourceSr.DeleteFileResponse
        
    End Interface
    
End Namespace
