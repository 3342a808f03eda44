namespace Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview {
    [System.Serializable]
    [System.Xml.Serialization.XmlInclude(typeof(Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.CaseOfficialType1))]
    [System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.3761.0")]
    [System.Diagnostics.DebuggerStepThrough]
    [System.ComponentModel.DesignerCategory("code")]
    [System.Xml.Serialization.XmlType(Namespace="http://niem.gov/niem/domains/jxdm/4.0")]
    public class CaseOfficialType : Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.JudicialOfficialType {
        private Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.IdentificationType caseOfficialCaseIdentificationField;
        private Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.TextType caseOfficialRoleTextField;
        [System.Xml.Serialization.XmlElement(IsNullable=true, Order=0)]
        public Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.IdentificationType CaseOfficialCaseIdentification {
            get {
                return this.caseOfficialCaseIdentificationField;
            }
            set {
                this.caseOfficialCaseIdentificationField = value;
                this.RaisePropertyChanged("CaseOfficialCaseIdentification");
            }
        }
        [System.Xml.Serialization.XmlElement(IsNullable=true, Order=1)]
        public Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.TextType CaseOfficialRoleText {
            get {
                return this.caseOfficialRoleTextField;
            }
            set {
                this.caseOfficialRoleTextField = value;
                this.RaisePropertyChanged("CaseOfficialRoleText");
            }
        }
    }
}
