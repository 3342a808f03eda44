namespace Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview {
    [System.Serializable]
    [System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.3761.0")]
    [System.Diagnostics.DebuggerStepThrough]
    [System.ComponentModel.DesignerCategory("code")]
    [System.Xml.Serialization.XmlType(TypeName = "AmountType", Namespace = "http://niem.gov/niem/niem-core/2.0")]
    public class AmountType2 : Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.@decimal {
        private Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.CurrencyCodeSimpleType currencyCodeField;
        private bool currencyCodeFieldSpecified;
        private string currencyTextField;
        [System.Xml.Serialization.XmlAttribute(Form=System.Xml.Schema.XmlSchemaForm.Qualified)]
        public Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.CurrencyCodeSimpleType currencyCode {
            get {
                return this.currencyCodeField;
            }
            set {
                this.currencyCodeField = value;
                this.RaisePropertyChanged("currencyCode");
            }
        }
        [System.Xml.Serialization.XmlIgnore]
        public bool currencyCodeSpecified {
            get {
                return this.currencyCodeFieldSpecified;
            }
            set {
                this.currencyCodeFieldSpecified = value;
                this.RaisePropertyChanged("currencyCodeSpecified");
            }
        }
        [System.Xml.Serialization.XmlAttribute(Form=System.Xml.Schema.XmlSchemaForm.Qualified)]
        public string currencyText {
            get {
                return this.currencyTextField;
            }
            set {
                this.currencyTextField = value;
                this.RaisePropertyChanged("currencyText");
            }
        }
    }
}
