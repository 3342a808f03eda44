namespace Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview {
    [System.Serializable]
    [System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.3761.0")]
    [System.Diagnostics.DebuggerStepThrough]
    [System.ComponentModel.DesignerCategory("code")]
    [System.Xml.Serialization.XmlType(Namespace="http://niem.gov/niem/domains/jxdm/4.0")]
    public class CourtType : Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.OrganizationType {
        private Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.TextType courtNameField;
        [System.Xml.Serialization.XmlElement(IsNullable=true, Order=0)]
        public Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.TextType CourtName {
            get {
                return this.courtNameField;
            }
            set {
                this.courtNameField = value;
                this.RaisePropertyChanged("CourtName");
            }
        }
    }
}
