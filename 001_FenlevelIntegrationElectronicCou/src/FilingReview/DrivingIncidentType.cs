namespace Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview {
    [System.Serializable]
    [System.Xml.Serialization.XmlInclude(typeof(Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.DrivingIncidentType1))]
    [System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.3761.0")]
    [System.Diagnostics.DebuggerStepThrough]
    [System.ComponentModel.DesignerCategory("code")]
    [System.Xml.Serialization.XmlType(Namespace="http://niem.gov/niem/domains/jxdm/4.0")]
    public class DrivingIncidentType : Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.IncidentType {
        private Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.AccidentSeverityCodeType drivingAccidentSeverityCodeField;
        private Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.MeasureType2 drivingIncidentRecordedSpeedRateField;
        private Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.HazMatCodeType drivingIncidentHazMatCodeField;
        private Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.boolean drivingIncidentLaserDetectionIndicatorField;
        private Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.MeasureType2 drivingIncidentLegalSpeedRateField;
        private Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.TextType drivingIncidentPassengerQuantityTextField;
        private Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.boolean[] drivingIncidentRadarDetectionIndicatorField;
        [System.Xml.Serialization.XmlElement(IsNullable=true, Order=0)]
        public Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.AccidentSeverityCodeType DrivingAccidentSeverityCode {
            get {
                return this.drivingAccidentSeverityCodeField;
            }
            set {
                this.drivingAccidentSeverityCodeField = value;
                this.RaisePropertyChanged("DrivingAccidentSeverityCode");
            }
        }
        [System.Xml.Serialization.XmlElement(IsNullable=true, Order=1)]
        public Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.MeasureType2 DrivingIncidentRecordedSpeedRate {
            get {
                return this.drivingIncidentRecordedSpeedRateField;
            }
            set {
                this.drivingIncidentRecordedSpeedRateField = value;
                this.RaisePropertyChanged("DrivingIncidentRecordedSpeedRate");
            }
        }
        [System.Xml.Serialization.XmlElement(IsNullable=true, Order=2)]
        public Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.HazMatCodeType DrivingIncidentHazMatCode {
            get {
                return this.drivingIncidentHazMatCodeField;
            }
            set {
                this.drivingIncidentHazMatCodeField = value;
                this.RaisePropertyChanged("DrivingIncidentHazMatCode");
            }
        }
        [System.Xml.Serialization.XmlElement(IsNullable=true, Order=3)]
        public Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.boolean DrivingIncidentLaserDetectionIndicator {
            get {
                return this.drivingIncidentLaserDetectionIndicatorField;
            }
            set {
                this.drivingIncidentLaserDetectionIndicatorField = value;
                this.RaisePropertyChanged("DrivingIncidentLaserDetectionIndicator");
            }
        }
        [System.Xml.Serialization.XmlElement(IsNullable=true, Order=4)]
        public Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.MeasureType2 DrivingIncidentLegalSpeedRate {
            get {
                return this.drivingIncidentLegalSpeedRateField;
            }
            set {
                this.drivingIncidentLegalSpeedRateField = value;
                this.RaisePropertyChanged("DrivingIncidentLegalSpeedRate");
            }
        }
        [System.Xml.Serialization.XmlElement(IsNullable=true, Order=5)]
        public Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.TextType DrivingIncidentPassengerQuantityText {
            get {
                return this.drivingIncidentPassengerQuantityTextField;
            }
            set {
                this.drivingIncidentPassengerQuantityTextField = value;
                this.RaisePropertyChanged("DrivingIncidentPassengerQuantityText");
            }
        }
        [System.Xml.Serialization.XmlElement("DrivingIncidentRadarDetectionIndicator", IsNullable=true, Order=6)]
        public Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.boolean[] DrivingIncidentRadarDetectionIndicator {
            get {
                return this.drivingIncidentRadarDetectionIndicatorField;
            }
            set {
                this.drivingIncidentRadarDetectionIndicatorField = value;
                this.RaisePropertyChanged("DrivingIncidentRadarDetectionIndicator");
            }
        }
    }
}
