namespace Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord {
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.courts.state.mn.us/IS/02")]
    public partial class DocumentQueryMessageType : ComplexObjectType {
        
        private @string caseTrackingIDField;
        
        private IdentificationType documentIdentificationField;
        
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
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(IsNullable=true, Order=1)]
        public IdentificationType DocumentIdentification {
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
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.courts.state.mn.us/IS/02")]
    public partial class DocumentResponseMessageType : QueryResponseMessageType {
        
        private DocumentType1 documentField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(IsNullable=true, Order=0)]
        public DocumentType1 Document {
            get {
                return this.documentField;
            }
            set {
                this.documentField = value;
                this.RaisePropertyChanged("Document");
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
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="DocumentType", Namespace="urn:oasis:names:tc:legalxml-courtfiling:schema:xsd:CommonTypes-4.0")]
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
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:oasis:names:tc:legalxml-courtfiling:schema:xsd:CommonTypes-4.0")]
    public partial class DocumentAttachmentType : BinaryType {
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
}
