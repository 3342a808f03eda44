namespace Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview {
    [System.Serializable]
    [System.Xml.Serialization.XmlInclude(typeof(Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.CourtEventType1))]
    [System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.3761.0")]
    [System.Diagnostics.DebuggerStepThrough]
    [System.ComponentModel.DesignerCategory("code")]
    [System.Xml.Serialization.XmlType(Namespace="http://niem.gov/niem/domains/jxdm/4.0")]
    public class CourtEventType : Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.ActivityType {
        private Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.JudicialOfficialType[] courtEventJudgeField;
        private Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.ScheduleDayType[] courtEventScheduleField;
        private Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.IdentificationType courtEventSequenceIDField;
        [System.Xml.Serialization.XmlElement("CourtEventJudge", IsNullable=true, Order=0)]
        public Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.JudicialOfficialType[] CourtEventJudge {
            get {
                return this.courtEventJudgeField;
            }
            set {
                this.courtEventJudgeField = value;
                this.RaisePropertyChanged("CourtEventJudge");
            }
        }
        [System.Xml.Serialization.XmlElement("CourtEventSchedule", IsNullable=true, Order=1)]
        public Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.ScheduleDayType[] CourtEventSchedule {
            get {
                return this.courtEventScheduleField;
            }
            set {
                this.courtEventScheduleField = value;
                this.RaisePropertyChanged("CourtEventSchedule");
            }
        }
        [System.Xml.Serialization.XmlElement(IsNullable=true, Order=2)]
        public Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.IdentificationType CourtEventSequenceID {
            get {
                return this.courtEventSequenceIDField;
            }
            set {
                this.courtEventSequenceIDField = value;
                this.RaisePropertyChanged("CourtEventSequenceID");
            }
        }
    }
}
