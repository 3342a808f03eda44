namespace Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview {
    [System.Serializable]
    [System.Xml.Serialization.XmlInclude(typeof(Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.CaseOfficialType))]
    [System.Xml.Serialization.XmlInclude(typeof(Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.CaseOfficialType1))]
    [System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.3761.0")]
    [System.Diagnostics.DebuggerStepThrough]
    [System.ComponentModel.DesignerCategory("code")]
    [System.Xml.Serialization.XmlType(Namespace="http://niem.gov/niem/domains/jxdm/4.0")]
    public class JudicialOfficialType : Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.ComplexObjectType {
        private Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.ReferenceType1 roleOfPersonReferenceField;
        private Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.JudicialOfficialBarMembershipType judicialOfficialBarMembershipField;
        [System.Xml.Serialization.XmlElement(Namespace="http://niem.gov/niem/niem-core/2.0", Order=0)]
        public Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.ReferenceType1 RoleOfPersonReference {
            get {
                return this.roleOfPersonReferenceField;
            }
            set {
                this.roleOfPersonReferenceField = value;
                this.RaisePropertyChanged("RoleOfPersonReference");
            }
        }
        [System.Xml.Serialization.XmlElement(IsNullable=true, Order=1)]
        public Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.JudicialOfficialBarMembershipType JudicialOfficialBarMembership {
            get {
                return this.judicialOfficialBarMembershipField;
            }
            set {
                this.judicialOfficialBarMembershipField = value;
                this.RaisePropertyChanged("JudicialOfficialBarMembership");
            }
        }
    }
}
