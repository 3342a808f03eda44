Imports System.ServiceModel
Imports System.Xml


Namespace InternalResourceSr
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://Fenlevel.Integration.Utility.Library.v3/"),  _
     System.ServiceModel.XmlSerializerFormatAttribute()>  _
    Public Interface IInternalResourceServiceV3
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://Fenlevel.Integration.Utility.Library.v3/IInternalResourceService/ProcessMessage", ReplyAction:="http://Fenlevel.Integration.Utility.Library.v3/IInternalResourceService/ProcessMessageRespons"& _ 
            "e")>  _
        Function ProcessMessage(ByVal encryptedInputString As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://Fenlevel.Integration.Utility.Library.v3/IInternalResourceService/ProcessMessage", ReplyAction:="http://Fenlevel.Integration.Utility.Library.v3/IInternalResourceService/ProcessMessageRespons"& _ 
            "e")>  _
        Function ProcessMessageAsync(ByVal encryptedInputString As String) As System.Threading.Tasks.Task(Of String)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://Fenlevel.Integration.Utility.Library.v3/IInternalResourceService/CheckFileExists", ReplyAction:="http://Fenlevel.Integration.Utility.Library.v3/IInternalResourceService/CheckFileExistsRespo"& _ 
            "nse")>  _
        Function CheckFileExists(ByVal encryptedInputString As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://Fenlevel.Integration.Utility.Library.v3/IInternalResourceService/CheckFileExists", ReplyAction:="http://Fenlevel.Integration.Utility.Library.v3/IInternalResourceService/CheckFileExistsRespo"& _ 
            "nse")>  _
        Function CheckFileExistsAsync(ByVal encryptedInputString As String) As System.Threading.Tasks.Task(Of String)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://Fenlevel.Integration.Utility.Library.v3/IInternalResourceService/CheckFolderExist"& _ 
            "s", ReplyAction:="http://Fenlevel.Integration.Utility.Library.v3/IInternalResourceService/CheckFolderExistsRespo"& _ 
            "nse")>  _
        Function CheckFolderExists(ByVal encryptedInputString As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://Fenlevel.Integration.Utility.Library.v3/IInternalResourceService/CheckFolderExist"& _ 
            "s", ReplyAction:="http://Fenlevel.Integration.Utility.Library.v3/IInternalResourceService/CheckFolderExistsRespo"& _ 
            "nse")>  _
        Function CheckFolderExistsAsync(ByVal encryptedInputString As String) As System.Threading.Tasks.Task(Of String)
    End Interface
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    Partial Public Class RequestMessage
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private userIDField As String
        
        Private passwordField As String
        
        Private databaseField As String
        
        Private serverField As String
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        '''<summary>
        '''Gets or sets the UserID property and raises the associated
        '''PropertyChanged event if the value of the property changes.
        '''</summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=50)>  _
        Public Property UserID() As String
            Get
                Return Me.userIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.userIDField, value) <> True) Then
                    Me.userIDField = value
                    Me.OnPropertyChanged("UserID")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the Password property and raises the associated
        '''PropertyChanged event if the value of the property changes.
        '''</summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=51)>  _
        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                If (Object.ReferenceEquals(Me.passwordField, value) <> True) Then
                    Me.passwordField = value
                    Me.OnPropertyChanged("Password")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the Database property and raises the associated
        '''PropertyChanged event if the value of the property changes.
        '''</summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=52)>  _
        Public Property Database() As String
            Get
                Return Me.databaseField
            End Get
            Set
                If (Object.ReferenceEquals(Me.databaseField, value) <> True) Then
                    Me.databaseField = value
                    Me.OnPropertyChanged("Database")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the Server property and raises the associated
        '''PropertyChanged event if the value of the property changes.
        '''</summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=53)>  _
        Public Property Server() As String
            Get
                Return Me.serverField
            End Get
            Set
                If (Object.ReferenceEquals(Me.serverField, value) <> True) Then
                    Me.serverField = value
                    Me.OnPropertyChanged("Server")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Raises the PropertyChanged event.
        '''</summary>
        '''<param name="propertyName">The name of the property that has changed.</param>
        Protected Sub OnPropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            'if propertyChanged is not null then the property has subscribers so raise the event.
            If (propertyChanged IsNot Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    '''<summary>
    '''This class was generated by the XmlSerializer Contract First Code Generator Utility, http://xsdcodegen.codeplex.com
    '''</summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://Fenlevel.Integration.Utility.Library.v4/messages/winsvc-response")>  _
    Partial Public Class ExceptionInformationResponseMessage
         Inherits ResponseMessage
        
        Private exceptionInfoField As String
        
        '''<summary>
        '''Gets or sets the ExceptionInfo property and raises the associated
        '''PropertyChanged event if the value of the property changes.
        '''</summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ExceptionInfo() As String
            Get
                Return Me.exceptionInfoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.exceptionInfoField, value) <> True) Then
                    Me.exceptionInfoField = value
                    Me.OnPropertyChanged("ExceptionInfo")
                End If
            End Set
        End Property
    End Class
    
    '''<summary>
    '''This class was generated by the XmlSerializer Contract First Code Generator Utility, http://xsdcodegen.codeplex.com
    '''</summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://Fenlevel.Integration.Utility.Library.v4/messages/winsvc-response")>  _
    Partial Public Class StringResponseMessage
         Inherits ResponseMessage
        
        Private valueField As String
        
        '''<summary>
        '''Gets or sets the Value property and raises the associated
        '''PropertyChanged event if the value of the property changes.
        '''</summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set
                If (Object.ReferenceEquals(Me.valueField, value) <> True) Then
                    Me.valueField = value
                    Me.OnPropertyChanged("Value")
                End If
            End Set
        End Property
    End Class
    
    '''<summary>
    '''This class was generated by the XmlSerializer Contract First Code Generator Utility, http://xsdcodegen.codeplex.com
    '''</summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://Fenlevel.Integration.Utility.Library.v4/messages/winsvc-response")>  _
    Partial Public Class BooleanResponseMessage
         Inherits ResponseMessage
        
        Private booleanValueField As Boolean
        
        '''<summary>
        '''Gets or sets the BooleanValue property and raises the associated
        '''PropertyChanged event if the value of the property changes.
        '''</summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property BooleanValue() As Boolean
            Get
                Return Me.booleanValueField
            End Get
            Set
                If (Me.booleanValueField.Equals(value) <> True) Then
                    Me.booleanValueField = value
                    Me.OnPropertyChanged("BooleanValue")
                End If
            End Set
        End Property
    End Class
    
    '''<summary>
    '''The response of the operations that answer with an XML document. ResponseXml is the root
    '''element of that document.
    '''</summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://Fenlevel.Integration.Utility.Library.v4/messages/winsvc-response")>  _
    Partial Public Class XmlResponseMessage
         Inherits ResponseMessage
        
        Private responseXmlField As System.Xml.XmlElement
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ResponseXml() As System.Xml.XmlElement
            Get
                Return Me.responseXmlField
            End Get
            Set
                If (Object.ReferenceEquals(Me.responseXmlField, value) <> True) Then
                    Me.responseXmlField = value
                    Me.OnPropertyChanged("ResponseXml")
                End If
            End Set
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    Partial Public Class ResponseMessage
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private isErrorField As Boolean
        
        Private errorMessagesField() As String
        
        Private richErrorsField() As ErrorInformation
        
        Private errorLocationCodeField As Decimal
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        '''<summary>
        '''Gets or sets the IsError property and raises the associated
        '''PropertyChanged event if the value of the property changes.
        '''</summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property IsError() As Boolean
            Get
                Return Me.isErrorField
            End Get
            Set
                If (Me.isErrorField.Equals(value) <> True) Then
                    Me.isErrorField = value
                    Me.OnPropertyChanged("IsError")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the ErrorMessages property and raises the associated
        '''PropertyChanged event if the value of the property changes.
        '''</summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property ErrorMessages() As String()
            Get
                Return Me.errorMessagesField
            End Get
            Set
                If (Object.ReferenceEquals(Me.errorMessagesField, value) <> True) Then
                    Me.errorMessagesField = value
                    Me.OnPropertyChanged("ErrorMessages")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the RichErrors property and raises the associated
        '''PropertyChanged event if the value of the property changes.
        '''</summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property RichErrors() As ErrorInformation()
            Get
                Return Me.richErrorsField
            End Get
            Set
                If (Object.ReferenceEquals(Me.richErrorsField, value) <> True) Then
                    Me.richErrorsField = value
                    Me.OnPropertyChanged("RichErrors")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the ErrorLocationCode property and raises the associated
        '''PropertyChanged event if the value of the property changes.
        '''</summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property ErrorLocationCode() As Decimal
            Get
                Return Me.errorLocationCodeField
            End Get
            Set
                If (Me.errorLocationCodeField.Equals(value) <> True) Then
                    Me.errorLocationCodeField = value
                    Me.OnPropertyChanged("ErrorLocationCode")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Raises the PropertyChanged event.
        '''</summary>
        '''<param name="propertyName">The name of the property that has changed.</param>
        Protected Sub OnPropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            'if propertyChanged is not null then the property has subscribers so raise the event.
            If (propertyChanged IsNot Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1237"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://Fenlevel.Integration.Utility.Library.v4/messages/winsvc-core")>  _
    Partial Public Class ErrorInformation
        
        Private errorCodeField As String
        
        Private messageField As String
        
        Private severityField As SeverityType
        
        Private locationField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ErrorCode() As String
            Get
                Return Me.errorCodeField
            End Get
            Set
                Me.errorCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Message() As String
            Get
                Return Me.messageField
            End Get
            Set
                Me.messageField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property Severity() As SeverityType
            Get
                Return Me.severityField
            End Get
            Set
                Me.severityField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property Location() As String
            Get
                Return Me.locationField
            End Get
            Set
                Me.locationField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1237"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://Fenlevel.Integration.Utility.Library.v4/messages/winsvc-core")>  _
    Public Enum SeverityType
        
        '''<remarks/>
        Warning
        
        '''<remarks/>
        [Error]
        
        '''<remarks/>
        Fatal
    End Enum
End Namespace
