Option Strict On
Option Explicit On

Imports System.ServiceModel

Namespace InternalResourceSr

    ''' <summary>
    ''' Request for one directory account. Because IsWrapped is False, no operation wrapper element
    ''' is written: each MessageBodyMember field becomes its own body element, named after the field
    ''' and placed in Order sequence. DebuggerStepThrough only makes the debugger step over these
    ''' members, and EditorBrowsable Advanced keeps the class out of ordinary member lists.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough(), _
     System.CodeDom.Compiler.GeneratedCode("System.ServiceModel", "4.0.0.0"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
     MessageContract(IsWrapped:=False)> _
    Public Class GetAccountRequestMessage

        ''' <summary>
        ''' The serializer creates instances through a parameterless constructor when it reads a
        ''' message, and then fills the fields from the body elements.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Sets every body part at once. The parameters come in the same alphabetical order as the
        ''' Order values, and any field not set stays Nothing.
        ''' </summary>
        Public Sub New(ByVal AccountDomain As String, ByVal AccountName As String, ByVal Password As String, ByVal UserID As String)
            MyBase.New()
            Me.AccountDomain = AccountDomain
            Me.AccountName = AccountName
            Me.Password = Password
            Me.UserID = UserID
        End Sub

        ''' <summary>
        ''' Order 0 puts this element first in the body. Renaming the field or changing its Order or
        ''' Namespace changes what the service receives, so each must stay as the service defines
        ''' it.
        ''' </summary>
        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=0)> _
        Public AccountDomain As System.String

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=1)> _
        Public AccountName As System.String

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=2)> _
        Public Password As System.String

        ''' <summary>
        ''' UserID is the last part (Order 3), after the account identifiers and the password.
        ''' </summary>
        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=3)> _
        Public UserID As System.String

    End Class

    ''' <summary>
    ''' Request for a single value from a SQL statement. It has six body parts, and their Order
    ''' values follow the alphabetical order of the field names, as in each request contract in this
    ''' namespace.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough(), _
     System.CodeDom.Compiler.GeneratedCode("System.ServiceModel", "4.0.0.0"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
     MessageContract(IsWrapped:=False)> _
    Public Class ExecuteSqlScalarRequestMessage

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' The constructor takes its parameters in the same alphabetical order as the Order values,
        ''' not in the order a caller of the library passes statement and database.
        ''' </summary>
        Public Sub New(ByVal Database As String, ByVal ParametersArray() As String, ByVal Password As String, ByVal Server As String, ByVal SqlStatement As String, ByVal UserID As String)
            MyBase.New()
            Me.Database = Database
            Me.ParametersArray = ParametersArray
            Me.Password = Password
            Me.Server = Server
            Me.SqlStatement = SqlStatement
            Me.UserID = UserID
        End Sub

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=0)> _
        Public Database As System.String

        ''' <summary>
        ''' ParametersArray is one body part that carries the whole string array; Nothing and an
        ''' empty array are different values for the serializer.
        ''' </summary>
        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=1)> _
        Public ParametersArray() As System.String

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=2)> _
        Public Password As System.String

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=3)> _
        Public Server As System.String

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=4)> _
        Public SqlStatement As System.String

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=5)> _
        Public UserID As System.String

    End Class

    ''' <summary>
    ''' Same shape as the scalar request, but the statement member is named SqlXmlStatement, so its
    ''' body element has a different name and the two contracts cannot be swapped.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough(), _
     System.CodeDom.Compiler.GeneratedCode("System.ServiceModel", "4.0.0.0"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
     MessageContract(IsWrapped:=False)> _
    Public Class ExecuteSqlQueryRequestMessage

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal Database As String, ByVal ParametersArray() As String, ByVal Password As String, ByVal Server As String, ByVal SqlXmlStatement As String, ByVal UserID As String)
            MyBase.New()
            Me.Database = Database
            Me.ParametersArray = ParametersArray
            Me.Password = Password
            Me.Server = Server
            Me.SqlXmlStatement = SqlXmlStatement
            Me.UserID = UserID
        End Sub

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=0)> _
        Public Database As System.String

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=1)> _
        Public ParametersArray() As System.String

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=2)> _
        Public Password As System.String

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=3)> _
        Public Server As System.String

        ''' <summary>
        ''' Order 4 places the statement after Server and before UserID.
        ''' </summary>
        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=4)> _
        Public SqlXmlStatement As System.String

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=5)> _
        Public UserID As System.String

    End Class

    ''' <summary>
    ''' Request to run a stored procedure. Alphabetical ordering puts ExecuteStatement at Order 1,
    ''' ahead of ParametersArray, whereas the statement in the scalar and query requests comes after
    ''' Server.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough(), _
     System.CodeDom.Compiler.GeneratedCode("System.ServiceModel", "4.0.0.0"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
     MessageContract(IsWrapped:=False)> _
    Public Class ExecuteSqlStoredProcedureRequestMessage

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Parameters follow the Order sequence: database, statement, parameters, then credentials
        ''' and server.
        ''' </summary>
        Public Sub New(ByVal Database As String, ByVal ExecuteStatement As String, ByVal ParametersArray() As String, ByVal Password As String, ByVal Server As String, ByVal UserID As String)
            MyBase.New()
            Me.Database = Database
            Me.ExecuteStatement = ExecuteStatement
            Me.ParametersArray = ParametersArray
            Me.Password = Password
            Me.Server = Server
            Me.UserID = UserID
        End Sub

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=0)> _
        Public Database As System.String

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=1)> _
        Public ExecuteStatement As System.String

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=2)> _
        Public ParametersArray() As System.String

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=3)> _
        Public Password As System.String

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=4)> _
        Public Server As System.String

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=5)> _
        Public UserID As System.String

    End Class

    ''' <summary>
    ''' Request to read one file. It has three parts in the order FileName, Password, UserID, and
    ''' the file to read is named only by FileName.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough(), _
     System.CodeDom.Compiler.GeneratedCode("System.ServiceModel", "4.0.0.0"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
     MessageContract(IsWrapped:=False)> _
    Public Class GetFileRequestMessage

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal FileName As String, ByVal Password As String, ByVal UserID As String)
            MyBase.New()
            Me.FileName = FileName
            Me.Password = Password
            Me.UserID = UserID
        End Sub

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=0)> _
        Public FileName As System.String

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=1)> _
        Public Password As System.String

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=2)> _
        Public UserID As System.String

    End Class

    ''' <summary>
    ''' Request to write one file. The content travels as a string in FileBinaryEncodedString, the
    ''' first body part, not as a byte array, so a caller must encode the bytes into text before
    ''' building this message.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough(), _
     System.CodeDom.Compiler.GeneratedCode("System.ServiceModel", "4.0.0.0"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
     MessageContract(IsWrapped:=False)> _
    Public Class PutFileRequestMessage

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Sets the content, the target name and the credentials in one step.
        ''' </summary>
        Public Sub New(ByVal FileBinaryEncodedString As String, ByVal FileName As String, ByVal Password As String, ByVal UserID As String)
            MyBase.New()
            Me.FileBinaryEncodedString = FileBinaryEncodedString
            Me.FileName = FileName
            Me.Password = Password
            Me.UserID = UserID
        End Sub

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=0)> _
        Public FileBinaryEncodedString As System.String

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=1)> _
        Public FileName As System.String

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=2)> _
        Public Password As System.String

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=3)> _
        Public UserID As System.String

    End Class

    ''' <summary>
    ''' Request for one edit result by its ID. It has five parts, with the database and server sent
    ''' alongside the credentials.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough(), _
     System.CodeDom.Compiler.GeneratedCode("System.ServiceModel", "4.0.0.0"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
     MessageContract(IsWrapped:=False)> _
    Public Class GetMessageWarehouseEditResultRequestMessage

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal Database As String, ByVal EditResultID As String, ByVal Password As String, ByVal Server As String, ByVal UserID As String)
            MyBase.New()
            Me.Database = Database
            Me.EditResultID = EditResultID
            Me.Password = Password
            Me.Server = Server
            Me.UserID = UserID
        End Sub

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=0)> _
        Public Database As System.String

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=1)> _
        Public EditResultID As System.String

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=2)> _
        Public Password As System.String

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=3)> _
        Public Server As System.String

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=4)> _
        Public UserID As System.String

    End Class

    ''' <summary>
    ''' Request for the edit results of a message. It has eight parts, including the integration
    ''' name, item and message identifiers, and a flag.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough(), _
     System.CodeDom.Compiler.GeneratedCode("System.ServiceModel", "4.0.0.0"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
     MessageContract(IsWrapped:=False)> _
    Public Class GetMessageWarehouseEditResultsRequestMessage

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' All eight parts are set here, and the Boolean is passed by value.
        ''' </summary>
        Public Sub New(ByVal Database As String, ByVal Integration As String, ByVal ItemIdentification As String, ByVal MessageIdentification As String, ByVal OutstandingOnly As Boolean, ByVal Password As String, ByVal Server As String, ByVal UserID As String)
            MyBase.New()
            Me.Database = Database
            Me.Integration = Integration
            Me.ItemIdentification = ItemIdentification
            Me.MessageIdentification = MessageIdentification
            Me.OutstandingOnly = OutstandingOnly
            Me.Password = Password
            Me.Server = Server
            Me.UserID = UserID
        End Sub

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=0)> _
        Public Database As System.String

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=1)> _
        Public Integration As System.String

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=2)> _
        Public ItemIdentification As System.String

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=3)> _
        Public MessageIdentification As System.String

        ''' <summary>
        ''' OutstandingOnly is a value type, so it always has a value (False by default), while the
        ''' String parts default to Nothing when not set.
        ''' </summary>
        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=4)> _
        Public OutstandingOnly As System.Boolean

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=5)> _
        Public Password As System.String

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=6)> _
        Public Server As System.String

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=7)> _
        Public UserID As System.String

    End Class

    ''' <summary>
    ''' Request for the properties of a message warehouse queue, found either by QueueName or by
    ''' QueuePropertiesID. IncludeKeyFields is declared as String here, not Boolean, so the service
    ''' receives it as text.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough(), _
     System.CodeDom.Compiler.GeneratedCode("System.ServiceModel", "4.0.0.0"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
     MessageContract(IsWrapped:=False)> _
    Public Class GetMessageWarehouseQueuePropertiesRequestMessage

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal Database As String, ByVal IncludeKeyFields As String, ByVal Password As String, ByVal QueueName As String, ByVal QueuePropertiesID As String, ByVal Server As String, ByVal UserID As String)
            MyBase.New()
            Me.Database = Database
            Me.IncludeKeyFields = IncludeKeyFields
            Me.Password = Password
            Me.QueueName = QueueName
            Me.QueuePropertiesID = QueuePropertiesID
            Me.Server = Server
            Me.UserID = UserID
        End Sub

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=0)> _
        Public Database As System.String

        ''' <summary>
        ''' IncludeKeyFields is text; whatever string the caller puts here is sent unchanged.
        ''' </summary>
        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=1)> _
        Public IncludeKeyFields As System.String

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=2)> _
        Public Password As System.String

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=3)> _
        Public QueueName As System.String

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=4)> _
        Public QueuePropertiesID As System.String

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=5)> _
        Public Server As System.String

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=6)> _
        Public UserID As System.String

    End Class

    ''' <summary>
    ''' Request to test whether a file exists. Alphabetical ordering puts Password first (Order 0),
    ''' then Path, then UserID, unlike the GetFile request where the name comes first.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough(), _
     System.CodeDom.Compiler.GeneratedCode("System.ServiceModel", "4.0.0.0"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
     MessageContract(IsWrapped:=False)> _
    Public Class FileExistsRequestMessage

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal Password As String, ByVal Path As String, ByVal UserID As String)
            MyBase.New()
            Me.Password = Password
            Me.Path = Path
            Me.UserID = UserID
        End Sub

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=0)> _
        Public Password As System.String

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=1)> _
        Public Path As System.String

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=2)> _
        Public UserID As System.String

    End Class

    ''' <summary>
    ''' Request to test whether a folder exists; its parts and their order match the file-exists
    ''' request exactly, and only the class, and so the operation it is used with, differs.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough(), _
     System.CodeDom.Compiler.GeneratedCode("System.ServiceModel", "4.0.0.0"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
     MessageContract(IsWrapped:=False)> _
    Public Class FolderExistsRequestMessage

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal Password As String, ByVal Path As String, ByVal UserID As String)
            MyBase.New()
            Me.Password = Password
            Me.Path = Path
            Me.UserID = UserID
        End Sub

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=0)> _
        Public Password As System.String

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=1)> _
        Public Path As System.String

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=2)> _
        Public UserID As System.String

    End Class

    ''' <summary>
    ''' Request to create a folder, with the same three parts in the same order as the existence
    ''' checks.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough(), _
     System.CodeDom.Compiler.GeneratedCode("System.ServiceModel", "4.0.0.0"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
     MessageContract(IsWrapped:=False)> _
    Public Class CreateFolderRequestMessage

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal Password As String, ByVal Path As String, ByVal UserID As String)
            MyBase.New()
            Me.Password = Password
            Me.Path = Path
            Me.UserID = UserID
        End Sub

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=0)> _
        Public Password As System.String

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=1)> _
        Public Path As System.String

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=2)> _
        Public UserID As System.String

    End Class

    ''' <summary>
    ''' Request to delete a folder. Recursive is a Boolean at Order 2, between Path and UserID, and
    ''' like any value type it defaults to False when only the parameterless constructor is used.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough(), _
     System.CodeDom.Compiler.GeneratedCode("System.ServiceModel", "4.0.0.0"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
     MessageContract(IsWrapped:=False)> _
    Public Class DeleteFolderRequestMessage

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' The Recursive flag is the third parameter, matching its Order of 2.
        ''' </summary>
        Public Sub New(ByVal Password As String, ByVal Path As String, ByVal Recursive As Boolean, ByVal UserID As String)
            MyBase.New()
            Me.Password = Password
            Me.Path = Path
            Me.Recursive = Recursive
            Me.UserID = UserID
        End Sub

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=0)> _
        Public Password As System.String

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=1)> _
        Public Path As System.String

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=2)> _
        Public Recursive As System.Boolean

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=3)> _
        Public UserID As System.String

    End Class

    ''' <summary>
    ''' Request to delete a single file, with the same three parts as the folder requests.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough(), _
     System.CodeDom.Compiler.GeneratedCode("System.ServiceModel", "4.0.0.0"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
     MessageContract(IsWrapped:=False)> _
    Public Class DeleteFileRequestMessage

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal Password As String, ByVal Path As String, ByVal UserID As String)
            MyBase.New()
            Me.Password = Password
            Me.Path = Path
            Me.UserID = UserID
        End Sub

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=0)> _
        Public Password As System.String

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=1)> _
        Public Path As System.String

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=2)> _
        Public UserID As System.String

    End Class

    ''' <summary>
    ''' Request that carries one message as a string in a single body part. No constructor is
    ''' declared, so only the implicit parameterless one exists, and the caller sets RequestMessage
    ''' after creating the object.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough(), _
     System.CodeDom.Compiler.GeneratedCode("System.ServiceModel", "4.0.0.0"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
     MessageContract(IsWrapped:=False)> _
    Public Class ProcessMessageRequestMessage

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=0)> _
        Public RequestMessage As System.String

    End Class

    ''' <summary>
    ''' Reply to the request above. Its only part is ResponseMessage, which is read back as a
    ''' string.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough(), _
     System.CodeDom.Compiler.GeneratedCode("System.ServiceModel", "4.0.0.0"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
     MessageContract(IsWrapped:=False)> _
    Public Class ProcessMessageResponseMessage

        <MessageBodyMember(Namespace:="http://www.records.example/InternalResource", Order:=0)> _
        Public ResponseMessage As System.String

    End Class

    ''' <summary>
    ''' Wrapped reply for a file write. With IsWrapped True and no body members, the body is one
    ''' empty PutFileResponse element in the wrapper namespace, which differs from the namespace of
    ''' the request members. Receiving it only tells the caller that the call returned.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough(), _
     System.CodeDom.Compiler.GeneratedCode("System.ServiceModel", "4.0.0.0"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
     MessageContract(WrapperName:="PutFileResponse", WrapperNamespace:="http://www.services.example/InternalResource", IsWrapped:=True)> _
    Public Class PutFileResponse

    End Class

    ''' <summary>
    ''' Empty wrapped reply for folder creation, built the same way: only the CreateFolderResponse
    ''' wrapper element, with no data.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough(), _
     System.CodeDom.Compiler.GeneratedCode("System.ServiceModel", "4.0.0.0"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
     MessageContract(WrapperName:="CreateFolderResponse", WrapperNamespace:="http://www.services.example/InternalResource", IsWrapped:=True)> _
    Public Class CreateFolderResponse

    End Class

    ''' <summary>
    ''' Empty wrapped reply for folder deletion; WrapperName and WrapperNamespace must match the
    ''' element the service sends.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough(), _
     System.CodeDom.Compiler.GeneratedCode("System.ServiceModel", "4.0.0.0"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
     MessageContract(WrapperName:="DeleteFolderResponse", WrapperNamespace:="http://www.services.example/InternalResource", IsWrapped:=True)> _
    Public Class DeleteFolderResponse

    End Class

    ''' <summary>
    ''' Empty wrapped reply for file deletion, carrying no data beyond its DeleteFileResponse
    ''' wrapper element.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough(), _
     System.CodeDom.Compiler.GeneratedCode("System.ServiceModel", "4.0.0.0"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
     MessageContract(WrapperName:="DeleteFileResponse", WrapperNamespace:="http://www.services.example/InternalResource", IsWrapped:=True)> _
    Public Class DeleteFileResponse

    End Class

End Namespace
