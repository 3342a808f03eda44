namespace Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview {
    [System.Serializable]
    [System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.3761.0")]
    [System.Diagnostics.DebuggerStepThrough]
    [System.ComponentModel.DesignerCategory("code")]
    [System.Xml.Serialization.XmlType(Namespace="urn:oasis:names:tc:legalxml-courtfiling:schema:xsd:CommonTypes-4.0")]
    public class CourtEventDocumentType : Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.DocumentType1 {
        private Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.DocumentType[] connectedDocumentField;
        [System.Xml.Serialization.XmlElement("ConnectedDocument", Order=0)]
        public Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.DocumentType[] ConnectedDocument {
            get {
                return this.connectedDocumentField;
            }
            set {
                this.connectedDocumentField = value;
                this.RaisePropertyChanged("ConnectedDocument");
            }
        }
    }
}
