namespace Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview {
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://niem.gov/niem/proxy/xsd/2.0")]
    public partial class @string : object, System.ComponentModel.INotifyPropertyChanged {
        
        private string valueField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value {
            get {
                return this.valueField;
            }
            set {
                this.valueField = value;
                this.RaisePropertyChanged("Value");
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
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://niem.gov/niem/niem-core/2.0")]
    public partial class TextType : @string {
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://niem.gov/niem/niem-core/2.0")]
    public partial class IdentificationType : ComplexObjectType {
        
        private @string identificationIDField;
        
        private TextType identificationCategoryTextField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(IsNullable=true, Order=0)]
        public @string IdentificationID {
            get {
                return this.identificationIDField;
            }
            set {
                this.identificationIDField = value;
                this.RaisePropertyChanged("IdentificationID");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(IsNullable=true, Order=1)]
        public TextType IdentificationCategoryText {
            get {
                return this.identificationCategoryTextField;
            }
            set {
                this.identificationCategoryTextField = value;
                this.RaisePropertyChanged("IdentificationCategoryText");
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://niem.gov/niem/niem-core/2.0")]
    public partial class PersonNameType : ComplexObjectType {
        
        private PersonNameTextType personGivenNameField;
        
        private PersonNameTextType personSurNameField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(IsNullable=true, Order=0)]
        public PersonNameTextType PersonGivenName {
            get {
                return this.personGivenNameField;
            }
            set {
                this.personGivenNameField = value;
                this.RaisePropertyChanged("PersonGivenName");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(IsNullable=true, Order=1)]
        public PersonNameTextType PersonSurName {
            get {
                return this.personSurNameField;
            }
            set {
                this.personSurNameField = value;
                this.RaisePropertyChanged("PersonSurName");
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:oasis:names:tc:legalxml-courtfiling:schema:xsd:CommonTypes-4.0")]
    public partial class ErrorType : ComplexObjectType {
        
        private TextType errorCodeField;
        
        private TextType errorTextField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(IsNullable=true, Order=0)]
        public TextType ErrorCode {
            get {
                return this.errorCodeField;
            }
            set {
                this.errorCodeField = value;
                this.RaisePropertyChanged("ErrorCode");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(IsNullable=true, Order=1)]
        public TextType ErrorText {
            get {
                return this.errorTextField;
            }
            set {
                this.errorTextField = value;
                this.RaisePropertyChanged("ErrorText");
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:oasis:names:tc:legalxml-courtfiling:schema:xsd:CommonTypes-4.0")]
    public partial class QueryResponseMessageType : ComplexObjectType {
        
        private ErrorType[] errorField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("Error", Order=0)]
        public ErrorType[] Error {
            get {
                return this.errorField;
            }
            set {
                this.errorField = value;
                this.RaisePropertyChanged("Error");
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://niem.gov/niem/proxy/xsd/2.0")]
    public partial class @decimal : object, System.ComponentModel.INotifyPropertyChanged {
        
        public event System.ComponentModel.PropertyChangedEventHandler PropertyChanged;
        
        protected void RaisePropertyChanged(string propertyName) {
            System.ComponentModel.PropertyChangedEventHandler propertyChanged = this.PropertyChanged;
            if ((propertyChanged != null)) {
                propertyChanged(this, new System.ComponentModel.PropertyChangedEventArgs(propertyName));
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://niem.gov/niem/niem-core/2.0")]
    public partial class PersonNameTextType : ProperNameTextType {
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://niem.gov/niem/niem-core/2.0")]
    public partial class PersonType : ComplexObjectType {
        
        private PersonNameType personNameField;
        
        private IdentificationType[] personOtherIdentificationField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(IsNullable=true, Order=0)]
        public PersonNameType PersonName {
            get {
                return this.personNameField;
            }
            set {
                this.personNameField = value;
                this.RaisePropertyChanged("PersonName");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("PersonOtherIdentification", IsNullable=true, Order=1)]
        public IdentificationType[] PersonOtherIdentification {
            get {
                return this.personOtherIdentificationField;
            }
            set {
                this.personOtherIdentificationField = value;
                this.RaisePropertyChanged("PersonOtherIdentification");
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://niem.gov/niem/niem-core/2.0", IncludeInSchema=false)]
    public enum ItemChoiceType {
        
        /// <remarks/>
        EntityOrganization,
        
        /// <remarks/>
        EntityOrganizationReference,
        
        /// <remarks/>
        EntityPerson,
        
        /// <remarks/>
        EntityPersonReference,
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.courts.state.mn.us/IS/02")]
    public partial class UserAuthenticationMessageType : ComplexObjectType {
        
        private IdentificationType sendingMDELocationIDField;
        
        private string sendingMDEProfileCodeField;
        
        private EntityType documentSubmitterField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(IsNullable=true, Order=0)]
        public IdentificationType SendingMDELocationID {
            get {
                return this.sendingMDELocationIDField;
            }
            set {
                this.sendingMDELocationIDField = value;
                this.RaisePropertyChanged("SendingMDELocationID");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(DataType="anyURI", Order=1)]
        public string SendingMDEProfileCode {
            get {
                return this.sendingMDEProfileCodeField;
            }
            set {
                this.sendingMDEProfileCodeField = value;
                this.RaisePropertyChanged("SendingMDEProfileCode");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(IsNullable=true, Order=2)]
        public EntityType DocumentSubmitter {
            get {
                return this.documentSubmitterField;
            }
            set {
                this.documentSubmitterField = value;
                this.RaisePropertyChanged("DocumentSubmitter");
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.courts.state.mn.us/IS/02")]
    public partial class UserAuthenticationResponseMessageType : QueryResponseMessageType {
        
        private IdentificationType personOtherIdentificationField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(IsNullable=true, Order=0)]
        public IdentificationType PersonOtherIdentification {
            get {
                return this.personOtherIdentificationField;
            }
            set {
                this.personOtherIdentificationField = value;
                this.RaisePropertyChanged("PersonOtherIdentification");
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:oasis:names:tc:legalxml-courtfiling:schema:xsd:CoreFilingMessage-4.0")]
    public partial class CoreFilingMessageType : ComplexObjectType {
        
        private IdentificationType sendingMDELocationIDField;
        
        private string sendingMDEProfileCodeField;
        
        private EntityType documentSubmitterField;
        
        private CaseType caseField;
        
        private ElectronicServiceInformationType[] electronicServiceInformationField;
        
        private DocumentType1 filingLeadDocumentField;
        
        private DocumentType1[] filingConnectedDocumentField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(IsNullable=true, Order=0)]
        public IdentificationType SendingMDELocationID {
            get {
                return this.sendingMDELocationIDField;
            }
            set {
                this.sendingMDELocationIDField = value;
                this.RaisePropertyChanged("SendingMDELocationID");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(DataType="anyURI", Order=1)]
        public string SendingMDEProfileCode {
            get {
                return this.sendingMDEProfileCodeField;
            }
            set {
                this.sendingMDEProfileCodeField = value;
                this.RaisePropertyChanged("SendingMDEProfileCode");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(IsNullable=true, Order=2)]
        public EntityType DocumentSubmitter {
            get {
                return this.documentSubmitterField;
            }
            set {
                this.documentSubmitterField = value;
                this.RaisePropertyChanged("DocumentSubmitter");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(IsNullable=true, Order=3)]
        public CaseType Case {
            get {
                return this.caseField;
            }
            set {
                this.caseField = value;
                this.RaisePropertyChanged("Case");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("ElectronicServiceInformation", IsNullable=true, Order=4)]
        public ElectronicServiceInformationType[] ElectronicServiceInformation {
            get {
                return this.electronicServiceInformationField;
            }
            set {
                this.electronicServiceInformationField = value;
                this.RaisePropertyChanged("ElectronicServiceInformation");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(IsNullable=true, Order=5)]
        public DocumentType1 FilingLeadDocument {
            get {
                return this.filingLeadDocumentField;
            }
            set {
                this.filingLeadDocumentField = value;
                this.RaisePropertyChanged("FilingLeadDocument");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("FilingConnectedDocument", IsNullable=true, Order=6)]
        public DocumentType1[] FilingConnectedDocument {
            get {
                return this.filingConnectedDocumentField;
            }
            set {
                this.filingConnectedDocumentField = value;
                this.RaisePropertyChanged("FilingConnectedDocument");
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://niem.gov/niem/niem-core/2.0")]
    public partial class CaseType : ComplexObjectType {
        
        private @string caseTrackingIDField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(IsNullable=true, Order=0)]
        public @string CaseTrackingID {
            get {
                return this.caseTrackingIDField;
            }
            set {
                this.caseTrackingIDField = value;
                this.RaisePropertyChanged("CaseTrackingID");
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://niem.gov/niem/niem-core/2.0")]
    public partial class DocumentType : ComplexObjectType {
        
        private TextType documentDescriptionTextField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(IsNullable=true, Order=0)]
        public TextType DocumentDescriptionText {
            get {
                return this.documentDescriptionTextField;
            }
            set {
                this.documentDescriptionTextField = value;
                this.RaisePropertyChanged("DocumentDescriptionText");
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:oasis:names:tc:legalxml-courtfiling:schema:xsd:CommonTypes-4.0")]
    public partial class DocumentType1 : DocumentType {
        
        private DocumentRenditionType[] documentRenditionField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("DocumentRendition", IsNullable=true, Order=0)]
        public DocumentRenditionType[] DocumentRendition {
            get {
                return this.documentRenditionField;
            }
            set {
                this.documentRenditionField = value;
                this.RaisePropertyChanged("DocumentRendition");
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:oasis:names:tc:legalxml-courtfiling:schema:xsd:CommonTypes-4.0")]
    public partial class DocumentRenditionType : ComplexObjectType {
        
        private DocumentRenditionMetadataType documentRenditionMetadataField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(IsNullable=true, Order=0)]
        public DocumentRenditionMetadataType DocumentRenditionMetadata {
            get {
                return this.documentRenditionMetadataField;
            }
            set {
                this.documentRenditionMetadataField = value;
                this.RaisePropertyChanged("DocumentRenditionMetadata");
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:oasis:names:tc:legalxml-courtfiling:schema:xsd:CommonTypes-4.0")]
    public partial class DocumentRenditionMetadataType : ComplexObjectType {
        
        private DocumentAttachmentType[] documentAttachmentField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("DocumentAttachment", IsNullable=true, Order=0)]
        public DocumentAttachmentType[] DocumentAttachment {
            get {
                return this.documentAttachmentField;
            }
            set {
                this.documentAttachmentField = value;
                this.RaisePropertyChanged("DocumentAttachment");
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://niem.gov/niem/niem-core/2.0")]
    public partial class BinaryType : ComplexObjectType {
        
        private byte[] binaryBase64ObjectField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("BinaryBase64Object", DataType="base64Binary", IsNullable=true, Order=0)]
        public byte[] BinaryBase64Object {
            get {
                return this.binaryBase64ObjectField;
            }
            set {
                this.binaryBase64ObjectField = value;
                this.RaisePropertyChanged("BinaryBase64Object");
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:oasis:names:tc:legalxml-courtfiling:schema:xsd:MessageReceiptMessage-4.0")]
    public partial class MessageReceiptMessageType : QueryResponseMessageType {
        
        private IdentificationType[] documentIdentificationField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("DocumentIdentification", Namespace="http://niem.gov/niem/niem-core/2.0", IsNullable=true, Order=0)]
        public IdentificationType[] DocumentIdentification {
            get {
                return this.documentIdentificationField;
            }
            set {
                this.documentIdentificationField = value;
                this.RaisePropertyChanged("DocumentIdentification");
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:oasis:names:tc:legalxml-courtfiling:schema:xsd:FilingListQueryMessage-4.0")]
    public partial class FilingListQueryMessageType : ComplexObjectType {
        
        private @string caseTrackingIDField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(IsNullable=true, Order=0)]
        public @string CaseTrackingID {
            get {
                return this.caseTrackingIDField;
            }
            set {
                this.caseTrackingIDField = value;
                this.RaisePropertyChanged("CaseTrackingID");
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:oasis:names:tc:legalxml-courtfiling:schema:xsd:FilingListResponseMessage-4.0")]
    public partial class FilingListResponseMessageType : QueryResponseMessageType {
        
        private MatchingFilingType[] matchingFilingField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("MatchingFiling", Namespace="urn:oasis:names:tc:legalxml-courtfiling:schema:xsd:CommonTypes-4.0", IsNullable=true, Order=0)]
        public MatchingFilingType[] MatchingFiling {
            get {
                return this.matchingFilingField;
            }
            set {
                this.matchingFilingField = value;
                this.RaisePropertyChanged("MatchingFiling");
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:oasis:names:tc:legalxml-courtfiling:schema:xsd:CommonTypes-4.0")]
    public partial class MatchingFilingType : ComplexObjectType {
        
        private IdentificationType[] documentIdentificationField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("DocumentIdentification", Namespace="http://niem.gov/niem/niem-core/2.0", IsNullable=true, Order=0)]
        public IdentificationType[] DocumentIdentification {
            get {
                return this.documentIdentificationField;
            }
            set {
                this.documentIdentificationField = value;
                this.RaisePropertyChanged("DocumentIdentification");
            }
        }
    }
}
