namespace Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview {
    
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
    [System.ServiceModel.MessageContractAttribute(WrapperName="ECFAuthenticateUser", WrapperNamespace="http://www.courts.state.mn.us/IS/02", IsWrapped=true)]
    public partial class UserAuthenticationMessage_4_0 {
        
        [System.ServiceModel.MessageHeaderAttribute(Namespace="http://www.courts.state.mn.us/IS/02")]
        public FilingUser FilingUser;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://www.courts.state.mn.us/IS/02", Order=0)]
        public UserAuthenticationMessageType UserAuthenticationMessage;
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="ECFAuthenticateUserResponse", WrapperNamespace="http://www.courts.state.mn.us/IS/02", IsWrapped=true)]
    public partial class UserAuthenticationResponseMessage_4_0 {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://www.courts.state.mn.us/IS/02", Order=0)]
        public UserAuthenticationResponseMessageType UserAuthenticationResponseMessage;
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="ECFReviewFiling", WrapperNamespace="http://www.courts.state.mn.us/IS/02", IsWrapped=true)]
    public partial class ReviewFilingRequestMessage_4_0 {        
        [System.ServiceModel.MessageHeaderAttribute(Namespace="http://www.courts.state.mn.us/IS/02")]
        public FilingUser FilingUser;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://www.courts.state.mn.us/IS/02", Order=0)]
        public CoreFilingMessageType CoreFilingMessage;
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="ECFReviewFiling2", WrapperNamespace="http://www.courts.state.mn.us/IS/02", IsWrapped=true)]
    public partial class ReviewFilingRequestMessage_4_0_1 {        
        [System.ServiceModel.MessageHeaderAttribute(Namespace="http://www.courts.state.mn.us/IS/02")]
        public FilingUser FilingUser;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://www.courts.state.mn.us/IS/02", Order=0)]
        public CoreFilingMessageType CoreFilingMessage;
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="ECFReviewFilingResponse", WrapperNamespace="http://www.courts.state.mn.us/IS/02", IsWrapped=true)]
    public partial class ReviewFilingResponseMessage_4_0 {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://www.courts.state.mn.us/IS/02", Order=0)]
        public MessageReceiptMessageType MessageReceiptMessage;
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="ECFGetFilingList", WrapperNamespace="http://www.courts.state.mn.us/IS/02", IsWrapped=true)]
    public partial class FilingListQueryMessage_4_0 {
        
        [System.ServiceModel.MessageHeaderAttribute(Namespace="http://www.courts.state.mn.us/IS/02")]
        public FilingUser FilingUser;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://www.courts.state.mn.us/IS/02", Order=0)]
        public FilingListQueryMessageType FilingListQueryMessage;
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="ECFGetFilingListResponse", WrapperNamespace="http://www.courts.state.mn.us/IS/02", IsWrapped=true)]
    public partial class FilingListResponseMessage_4_0 {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://www.courts.state.mn.us/IS/02", Order=0)]
        public FilingListResponseMessageType FilingListResponseMessage;
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    public class FilingReviewService_4_0Client : System.ServiceModel.ClientBase<Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.IFilingReviewService_4_0>, Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.IFilingReviewService_4_0 {
        
        public FilingReviewService_4_0Client(string endpointConfigurationName) : 
                base(endpointConfigurationName) {
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.ReviewFilingResponseMessage_4_0 Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.IFilingReviewService_4_0.ReviewFiling(Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.ReviewFilingRequestMessage_4_0 request) {
            return base.Channel.ReviewFiling(request);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.ReviewFilingResponseMessage_4_0 Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.IFilingReviewService_4_0.ReviewFiling2(Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.ReviewFilingRequestMessage_4_0_1 request) {
            return base.Channel.ReviewFiling2(request);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.FilingListResponseMessage_4_0 Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.IFilingReviewService_4_0.GetFilingList(Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.FilingListQueryMessage_4_0 request) {
            return base.Channel.GetFilingList(request);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.UserAuthenticationResponseMessage_4_0 Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.IFilingReviewService_4_0.AuthenticateUser(Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.UserAuthenticationMessage_4_0 request) {
            return base.Channel.AuthenticateUser(request);
        }
        
        public Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.UserAuthenticationResponseMessageType AuthenticateUser(Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.FilingUser FilingUser, Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.UserAuthenticationMessageType UserAuthenticationMessage) {
            Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.UserAuthenticationMessage_4_0 inValue = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.UserAuthenticationMessage_4_0();
            inValue.FilingUser = FilingUser;
            inValue.UserAuthenticationMessage = UserAuthenticationMessage;
            Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.UserAuthenticationResponseMessage_4_0 retVal = ((Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.IFilingReviewService_4_0)(this)).AuthenticateUser(inValue);
            return retVal.UserAuthenticationResponseMessage;
        }
    }
}
