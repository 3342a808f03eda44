namespace Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview {
    [System.Serializable]
    [System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.3761.0")]
    [System.Diagnostics.DebuggerStepThrough]
    [System.ComponentModel.DesignerCategory("code")]
    [System.Xml.Serialization.XmlType(TypeName="CourtEventType", Namespace="urn:oasis:names:tc:legalxml-courtfiling:schema:xsd:CommonTypes-4.0")]
    public class CourtEventType1 : Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.CourtEventType {
        private Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.ReferenceType1[] childDocketReferenceField;
        private Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.DateType courtEventEnteredOnDocketDateField;
        private Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.TextType courtEventTypeCodeField;
        private Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.CourtEventDocumentType courtEventDocumentField;
        private Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.CourtEventActorType courtEventActorField;
        private Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.CourtEventOnBehalfOfActorType courtEventOnBehalfOfActorField;
        private Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.TextType courtEventLocationCodeField;
        private Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.TextType courtEventLocationTextField;
        [System.Xml.Serialization.XmlElement("ChildDocketReference", Order=0)]
        public Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.ReferenceType1[] ChildDocketReference {
            get {
                return this.childDocketReferenceField;
            }
            set {
                this.childDocketReferenceField = value;
                this.RaisePropertyChanged("ChildDocketReference");
            }
        }
        [System.Xml.Serialization.XmlElement(Order=1)]
        public Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.DateType CourtEventEnteredOnDocketDate {
            get {
                return this.courtEventEnteredOnDocketDateField;
            }
            set {
                this.courtEventEnteredOnDocketDateField = value;
                this.RaisePropertyChanged("CourtEventEnteredOnDocketDate");
            }
        }
        [System.Xml.Serialization.XmlElement(Order=2)]
        public Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.TextType CourtEventTypeCode {
            get {
                return this.courtEventTypeCodeField;
            }
            set {
                this.courtEventTypeCodeField = value;
                this.RaisePropertyChanged("CourtEventTypeCode");
            }
        }
        [System.Xml.Serialization.XmlElement(Order=3)]
        public Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.CourtEventDocumentType CourtEventDocument {
            get {
                return this.courtEventDocumentField;
            }
            set {
                this.courtEventDocumentField = value;
                this.RaisePropertyChanged("CourtEventDocument");
            }
        }
        [System.Xml.Serialization.XmlElement(Order=4)]
        public Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.CourtEventActorType CourtEventActor {
            get {
                return this.courtEventActorField;
            }
            set {
                this.courtEventActorField = value;
                this.RaisePropertyChanged("CourtEventActor");
            }
        }
        [System.Xml.Serialization.XmlElement(Order=5)]
        public Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.CourtEventOnBehalfOfActorType CourtEventOnBehalfOfActor {
            get {
                return this.courtEventOnBehalfOfActorField;
            }
            set {
                this.courtEventOnBehalfOfActorField = value;
                this.RaisePropertyChanged("CourtEventOnBehalfOfActor");
            }
        }
        [System.Xml.Serialization.XmlElement(Order=6)]
        public Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.TextType CourtEventLocationCode {
            get {
                return this.courtEventLocationCodeField;
            }
            set {
                this.courtEventLocationCodeField = value;
                this.RaisePropertyChanged("CourtEventLocationCode");
            }
        }
        [System.Xml.Serialization.XmlElement(Order=7)]
        public Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.TextType CourtEventLocationText {
            get {
                return this.courtEventLocationTextField;
            }
            set {
                this.courtEventLocationTextField = value;
                this.RaisePropertyChanged("CourtEventLocationText");
            }
        }
    }
}
