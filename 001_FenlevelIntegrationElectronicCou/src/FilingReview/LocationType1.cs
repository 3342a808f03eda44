namespace Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview {
    
    /// <summary>
    /// A data type for a means of identifying a physical or geographical place.
    /// </summary>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="LocationType", Namespace="http://niem.gov/niem/niem-core/2.0")]
    public class LocationType1 : ComplexObjectType {
        
        private AddressType1 locationAddressField;
        
        private TextType locationDescriptionTextField;
        
        private ProperNameTextType locationNameField;
        
        /// <summary>
        /// An association between a location and an address.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute(IsNullable=true, Order=0)]
        public AddressType1 LocationAddress {
            get {
                return this.locationAddressField;
            }
            set {
                this.locationAddressField = value;
                this.RaisePropertyChanged("LocationAddress");
            }
        }
        
        /// <summary>
        /// An association between a location and a descriptive text.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute(IsNullable=true, Order=1)]
        public TextType LocationDescriptionText {
            get {
                return this.locationDescriptionTextField;
            }
            set {
                this.locationDescriptionTextField = value;
                this.RaisePropertyChanged("LocationDescriptionText");
            }
        }
        
        /// <summary>
        /// An association between a location and a proper name.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute(IsNullable=true, Order=2)]
        public ProperNameTextType LocationName {
            get {
                return this.locationNameField;
            }
            set {
                this.locationNameField = value;
                this.RaisePropertyChanged("LocationName");
            }
        }
    }
}
