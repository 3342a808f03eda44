namespace Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview {
    [System.Serializable]
    [System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.3761.0")]
    [System.Diagnostics.DebuggerStepThrough]
    [System.ComponentModel.DesignerCategory("code")]
    [System.Xml.Serialization.XmlType(Namespace="urn:oasis:names:tc:legalxml-courtfiling:schema:xsd:JuvenileCase-4.0")]
    public class StatusOffenseActType : Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.IncidentType {
        private Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.StatuteType statusOffenseActStatuteField;
        [System.Xml.Serialization.XmlElement(Order=0)]
        public Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.StatuteType StatusOffenseActStatute {
            get {
                return this.statusOffenseActStatuteField;
            }
            set {
                this.statusOffenseActStatuteField = value;
                this.RaisePropertyChanged("StatusOffenseActStatute");
            }
        }
    }
}
