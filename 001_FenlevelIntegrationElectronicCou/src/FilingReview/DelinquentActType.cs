namespace Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview {
    [System.Serializable]
    [System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.3761.0")]
    [System.Diagnostics.DebuggerStepThrough]
    [System.ComponentModel.DesignerCategory("code")]
    [System.Xml.Serialization.XmlType(Namespace="urn:oasis:names:tc:legalxml-courtfiling:schema:xsd:JuvenileCase-4.0")]
    public class DelinquentActType : Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.IncidentType {
        private Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.StatuteType delinquentActStatuteField;
        private Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.TextType delinquentActSeverityCodeField;
        private Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.TextType delinquentActDegreeCodeField;
        private Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.TextType delinquentActApplicabilityCodeField;
        private Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.TextType delinquentActSpecialAllegationCodeField;
        [System.Xml.Serialization.XmlElement(Order=0)]
        public Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.StatuteType DelinquentActStatute {
            get {
                return this.delinquentActStatuteField;
            }
            set {
                this.delinquentActStatuteField = value;
                this.RaisePropertyChanged("DelinquentActStatute");
            }
        }
        [System.Xml.Serialization.XmlElement(Order=1)]
        public Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.TextType DelinquentActSeverityCode {
            get {
                return this.delinquentActSeverityCodeField;
            }
            set {
                this.delinquentActSeverityCodeField = value;
                this.RaisePropertyChanged("DelinquentActSeverityCode");
            }
        }
        [System.Xml.Serialization.XmlElement(Order=2)]
        public Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.TextType DelinquentActDegreeCode {
            get {
                return this.delinquentActDegreeCodeField;
            }
            set {
                this.delinquentActDegreeCodeField = value;
                this.RaisePropertyChanged("DelinquentActDegreeCode");
            }
        }
        [System.Xml.Serialization.XmlElement(Order=3)]
        public Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.TextType DelinquentActApplicabilityCode {
            get {
                return this.delinquentActApplicabilityCodeField;
            }
            set {
                this.delinquentActApplicabilityCodeField = value;
                this.RaisePropertyChanged("DelinquentActApplicabilityCode");
            }
        }
        [System.Xml.Serialization.XmlElement(Order=4)]
        public Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.TextType DelinquentActSpecialAllegationCode {
            get {
                return this.delinquentActSpecialAllegationCodeField;
            }
            set {
                this.delinquentActSpecialAllegationCodeField = value;
                this.RaisePropertyChanged("DelinquentActSpecialAllegationCode");
            }
        }
    }
}
