namespace Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview {
    [System.Serializable]
    [System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.3761.0")]
    [System.Diagnostics.DebuggerStepThrough]
    [System.ComponentModel.DesignerCategory("code")]
    [System.Xml.Serialization.XmlType(Namespace="http://niem.gov/niem/domains/jxdm/4.0")]
    public class JudicialOfficialBarMembershipType : Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.ComplexObjectType {
        private Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.IdentificationType judicialOfficialBarIdentificationField;
        [System.Xml.Serialization.XmlElement(IsNullable=true, Order=0)]
        public Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.IdentificationType JudicialOfficialBarIdentification {
            get {
                return this.judicialOfficialBarIdentificationField;
            }
            set {
                this.judicialOfficialBarIdentificationField = value;
                this.RaisePropertyChanged("JudicialOfficialBarIdentification");
            }
        }
    }
}
