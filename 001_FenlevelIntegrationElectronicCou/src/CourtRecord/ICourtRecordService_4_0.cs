namespace Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord {
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.ServiceContractAttribute(Namespace="http://www.courts.state.mn.us/IS/02", ConfigurationName="CourtRecord.ICourtRecordService_4_0")]
    public interface ICourtRecordService_4_0 {
        
        /// <remarks/>
        [System.ServiceModel.OperationContractAttribute(Action="http://www.courts.state.mn.us/IS/02/ECFGetDocument", ReplyAction="http://www.courts.state.mn.us/IS/02/ECFGetDocumentResponse")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        DocumentResponseMessage_4_0 GetDocument(DocumentQueryMessage_4_0 request);
        
        /// <remarks/>
        [System.ServiceModel.OperationContractAttribute(Action="http://www.courts.state.mn.us/IS/02/ECFGetServiceInformation", ReplyAction="http://www.courts.state.mn.us/IS/02/ECFGetServiceInformationResponse")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        ServiceInformationResponseMessage_4_0 GetServiceInformation(ServiceInformationQueryMessage_4_0 request);
        
        /// <remarks/>
        [System.ServiceModel.OperationContractAttribute(Action="http://www.courts.state.mn.us/IS/02/ECFGetFirmServiceContactInformation", ReplyAction="http://www.courts.state.mn.us/IS/02/ECFGetFirmServiceContactInformationResponse")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        FirmServiceContactResponseMessage_4_0 GetFirmServiceContactInformation(FirmServiceContactQueryMessage_4_0 request);
        
        /// <remarks/>
        [System.ServiceModel.OperationContractAttribute(Action="http://www.courts.state.mn.us/IS/02/ECFAttachServiceContact", ReplyAction="http://www.courts.state.mn.us/IS/02/ECFAttachServiceContactResponse")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        AttachServiceContactResponseMessage_4_0 AttachServiceContact(AttachServiceContactMessage_4_0 request);
        
        /// <remarks/>
        [System.ServiceModel.OperationContractAttribute(Action="http://www.courts.state.mn.us/IS/02/ECFDetachServiceContact", ReplyAction="http://www.courts.state.mn.us/IS/02/ECFDetachServiceContactResponse")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        DetachServiceContactResponseMessage_4_0 DetachServiceContact(DetachServiceContactMessage_4_0 request);
        
        /// <remarks/>
        [System.ServiceModel.OperationContractAttribute(Action="http://www.courts.state.mn.us/IS/02/ECFGetFirmAttorney", ReplyAction="http://www.courts.state.mn.us/IS/02/ECFGetFirmAttorneyResponse")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        FirmAttorneyResponseMessage_4_0 GetFirmAttorney(FirmAttorneyQueryMessage_4_0 request);
        
        /// <remarks/>
        [System.ServiceModel.OperationContractAttribute(Action="http://www.courts.state.mn.us/IS/02/ECFGetFirmPaymentAccount", ReplyAction="http://www.courts.state.mn.us/IS/02/ECFGetFirmPaymentAccountResponse")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        FirmPaymentAccountResponseMessage_4_0 GetFirmPaymentAccount(FirmPaymentAccountQueryMessage_4_0 request);
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.courts.state.mn.us/IS/02")]
    public partial class FilingUser : object, System.ComponentModel.INotifyPropertyChanged {
        
        private string usernameField;
        
        private string passwordField;
        
        private string passwordHashField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=0)]
        public string Username {
            get {
                return this.usernameField;
            }
            set {
                this.usernameField = value;
                this.RaisePropertyChanged("Username");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=1)]
        public string Password {
            get {
                return this.passwordField;
            }
            set {
                this.passwordField = value;
                this.RaisePropertyChanged("Password");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=2)]
        public string PasswordHash {
            get {
                return this.passwordHashField;
            }
            set {
                this.passwordHashField = value;
                this.RaisePropertyChanged("PasswordHash");
            }
        }
        
        public event System.ComponentModel.PropertyChangedEventHandler PropertyChanged;
        
        protected void RaisePropertyChanged(string propertyName) {
            System.ComponentModel.PropertyChangedEventHandler propertyChanged = this.PropertyChanged;
            if ((propertyChanged != null)) {
                propertyChanged(this, new System.ComponentModel.PropertyChangedEventArgs(propertyName));
            }
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="ECFGetDocument", WrapperNamespace="http://www.courts.state.mn.us/IS/02", IsWrapped=true)]
    public partial class DocumentQueryMessage_4_0 {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://www.courts.state.mn.us/IS/02", Order=0)]
        public DocumentQueryMessageType DocumentQueryMessage;
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="ECFGetDocumentResponse", WrapperNamespace="http://www.courts.state.mn.us/IS/02", IsWrapped=true)]
    public partial class DocumentResponseMessage_4_0 {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://www.courts.state.mn.us/IS/02", Order=0)]
        public DocumentResponseMessageType DocumentResponseMessage;
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="ECFGetServiceInformation", WrapperNamespace="http://www.courts.state.mn.us/IS/02", IsWrapped=true)]
    public partial class ServiceInformationQueryMessage_4_0 {
        
        [System.ServiceModel.MessageHeaderAttribute(Namespace="http://www.courts.state.mn.us/IS/02")]
        public FilingUser FilingUser;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://www.courts.state.mn.us/IS/02", Order=0)]
        public ServiceInformationQueryMessageType ServiceInformationQueryMessage;
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="ECFGetServiceInformationResponse", WrapperNamespace="http://www.courts.state.mn.us/IS/02", IsWrapped=true)]
    public partial class ServiceInformationResponseMessage_4_0 {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://www.courts.state.mn.us/IS/02", Order=0)]
        public ServiceInformationResponseMessageType ServiceInformationResponseMessage;
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="ECFGetFirmServiceContactInformation", WrapperNamespace="http://www.courts.state.mn.us/IS/02", IsWrapped=true)]
    public partial class FirmServiceContactQueryMessage_4_0 {
        
        [System.ServiceModel.MessageHeaderAttribute(Namespace="http://www.courts.state.mn.us/IS/02")]
        public FilingUser FilingUser;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://www.courts.state.mn.us/IS/02", Order=0)]
        public FirmServiceContactQueryMessageType FirmServiceContactQueryMessage;
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="ECFGetFirmServiceContactInformationResponse", WrapperNamespace="http://www.courts.state.mn.us/IS/02", IsWrapped=true)]
    public partial class FirmServiceContactResponseMessage_4_0 {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://www.courts.state.mn.us/IS/02", Order=0)]
        public FirmServiceContactResponseMessageType FirmServiceContactResponseMessage;
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="ECFAttachServiceContact", WrapperNamespace="http://www.courts.state.mn.us/IS/02", IsWrapped=true)]
    public partial class AttachServiceContactMessage_4_0 {
        
        [System.ServiceModel.MessageHeaderAttribute(Namespace="http://www.courts.state.mn.us/IS/02")]
        public FilingUser FilingUser;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://www.courts.state.mn.us/IS/02", Order=0)]
        public AttachServiceContactMessageType AttachServiceContactMessage;
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="ECFAttachServiceContactResponse", WrapperNamespace="http://www.courts.state.mn.us/IS/02", IsWrapped=true)]
    public partial class AttachServiceContactResponseMessage_4_0 {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://www.courts.state.mn.us/IS/02", Order=0)]
        public AttachServiceContactResponseMessageType AttachServiceContactResponseMessage;
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="ECFDetachServiceContact", WrapperNamespace="http://www.courts.state.mn.us/IS/02", IsWrapped=true)]
    public partial class DetachServiceContactMessage_4_0 {
        
        [System.ServiceModel.MessageHeaderAttribute(Namespace="http://www.courts.state.mn.us/IS/02")]
        public FilingUser FilingUser;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://www.courts.state.mn.us/IS/02", Order=0)]
        public DetachServiceContactMessageType DetachServiceContactMessage;
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="ECFDetachServiceContactResponse", WrapperNamespace="http://www.courts.state.mn.us/IS/02", IsWrapped=true)]
    public partial class DetachServiceContactResponseMessage_4_0 {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://www.courts.state.mn.us/IS/02", Order=0)]
        public DetachServiceContactResponseMessageType DetachServiceContactResponseMessage;
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="ECFGetFirmAttorney", WrapperNamespace="http://www.courts.state.mn.us/IS/02", IsWrapped=true)]
    public partial class FirmAttorneyQueryMessage_4_0 {
        
        [System.ServiceModel.MessageHeaderAttribute(Namespace="http://www.courts.state.mn.us/IS/02")]
        public FilingUser FilingUser;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://www.courts.state.mn.us/IS/02", Order=0)]
        public FirmAttorneyQueryMessageType FirmAttorneyQueryMessage;
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="ECFGetFirmAttorneyResponse", WrapperNamespace="http://www.courts.state.mn.us/IS/02", IsWrapped=true)]
    public partial class FirmAttorneyResponseMessage_4_0 {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://www.courts.state.mn.us/IS/02", Order=0)]
        public FirmAttorneyResponseMessageType FirmAttorneyResponseMessage;
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="ECFGetFirmPaymentAccount", WrapperNamespace="http://www.courts.state.mn.us/IS/02", IsWrapped=true)]
    public partial class FirmPaymentAccountQueryMessage_4_0 {
        
        [System.ServiceModel.MessageHeaderAttribute(Namespace="http://www.courts.state.mn.us/IS/02")]
        public FilingUser FilingUser;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://www.courts.state.mn.us/IS/02", Order=0)]
        public FirmPaymentAccountQueryMessageType FirmPaymentAccountQueryMessage;
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="ECFGetFirmPaymentAccountResponse", WrapperNamespace="http://www.courts.state.mn.us/IS/02", IsWrapped=true)]
    public partial class FirmPaymentAccountResponseMessage_4_0 {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://www.courts.state.mn.us/IS/02", Order=0)]
        public FirmPaymentAccountResponseMessageType FirmPaymentAccountResponseMessage;
    }
}
