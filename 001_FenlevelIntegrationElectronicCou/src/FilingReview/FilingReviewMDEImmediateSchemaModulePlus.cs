namespace Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview {
    /// <summary>
    /// A data type for a complex object that augments its base type with an
    /// optional object identifier and reference metadata.
    /// </summary>
    [System.Xml.Serialization.XmlType(Namespace="http://niem.gov/niem/structures/2.0")]
    [System.Xml.Serialization.XmlInclude(typeof(FirmAttorneyQueryMessageType))]
    [System.Xml.Serialization.XmlInclude(typeof(FirmPaymentAccountResponseMessageType))]
    [System.Xml.Serialization.XmlInclude(typeof(FilingCancelledMessageType))]
    [System.Xml.Serialization.XmlInclude(typeof(FilingCancelledResponseMessageType))]
    [System.Xml.Serialization.XmlInclude(typeof(FilingReceivedMessageType))]
    [System.Xml.Serialization.XmlInclude(typeof(FilingReceivedResponseMessageType))]
    [System.Xml.Serialization.XmlInclude(typeof(FirmPaymentAccountQueryMessageType))]
    [System.Xml.Serialization.XmlInclude(typeof(FirmServiceContactQueryMessageType))]
    [System.Xml.Serialization.XmlInclude(typeof(FirmServiceContactResponseMessageType))]
    [System.Xml.Serialization.XmlInclude(typeof(DetachServiceContactMessageType))]
    [System.Xml.Serialization.XmlInclude(typeof(FilingAssemblyInProgressMessageType))]
    [System.Xml.Serialization.XmlInclude(typeof(AttachServiceContactResponseMessageType))]
    [System.Xml.Serialization.XmlInclude(typeof(CancelFilingAssemblyInProgressMessageType))]
    [System.Xml.Serialization.XmlInclude(typeof(AttachServiceContactMessageType))]
    [System.Xml.Serialization.XmlInclude(typeof(FirmAttorneyResponseMessageType))]
    [System.Xml.Serialization.XmlInclude(typeof(DetachServiceContactResponseMessageType))]
    [System.Xml.Serialization.XmlInclude(typeof(VictimType))]
    [System.Xml.Serialization.XmlInclude(typeof(CourtExtensionType))]
    [System.Xml.Serialization.XmlInclude(typeof(DevelopmentPolicyParametersType))]
    [System.Xml.Serialization.XmlInclude(typeof(CourtCodelistType))]
    [System.Xml.Serialization.XmlInclude(typeof(PublicKeyInformationType))]
    [System.Xml.Serialization.XmlInclude(typeof(RuntimePolicyParametersType))]
    [System.Xml.Serialization.XmlInclude(typeof(EntityType1))]
    [System.Xml.Serialization.XmlInclude(typeof(QueryResponseMessageType))]
    [System.Xml.Serialization.XmlInclude(typeof(FilingStatusResponseMessageType))]
    [System.Xml.Serialization.XmlInclude(typeof(CourtPolicyResponseMessageType))]
    [System.Xml.Serialization.XmlInclude(typeof(DocumentResponseMessageType))]
    [System.Xml.Serialization.XmlInclude(typeof(ServiceInformationResponseMessageType))]
    [System.Xml.Serialization.XmlInclude(typeof(FilingListResponseMessageType))]
    [System.Xml.Serialization.XmlInclude(typeof(QueryMessageType))]
    [System.Xml.Serialization.XmlInclude(typeof(ServiceInformationQueryMessageType))]
    [System.Xml.Serialization.XmlInclude(typeof(CourtPolicyQueryMessageType1))]
    [System.Xml.Serialization.XmlInclude(typeof(FilingStatusQueryMessageType))]
    [System.Xml.Serialization.XmlInclude(typeof(DocumentQueryMessageType))]
    [System.Xml.Serialization.XmlInclude(typeof(FilingListQueryMessageType))]
    [System.Xml.Serialization.XmlInclude(typeof(ItemRegistrationType))]
    [System.Xml.Serialization.XmlInclude(typeof(PropertyType))]
    [System.Xml.Serialization.XmlInclude(typeof(UserAuthenticationResponseMessageType))]
    [System.Xml.Serialization.XmlInclude(typeof(DecedentEstateCaseType))]
    [System.Xml.Serialization.XmlInclude(typeof(FiduciaryCaseType))]
    [System.Xml.Serialization.XmlInclude(typeof(InsuranceType))]
    [System.Xml.Serialization.XmlInclude(typeof(InsuranceType1))]
    [System.Xml.Serialization.XmlInclude(typeof(ItemValueType))]
    [System.Xml.Serialization.XmlInclude(typeof(ItemType))]
    [System.Xml.Serialization.XmlInclude(typeof(TangibleItemType))]
    [System.Xml.Serialization.XmlInclude(typeof(ConveyanceType))]
    [System.Xml.Serialization.XmlInclude(typeof(VehicleType))]
    [System.Xml.Serialization.XmlInclude(typeof(VehicleType1))]
    [System.Xml.Serialization.XmlInclude(typeof(CourtAppearanceType))]
    [System.Xml.Serialization.XmlInclude(typeof(CitationCaseAugmentationType))]
    [System.Xml.Serialization.XmlInclude(typeof(DomesticCaseChildSupportPetitionType))]
    [System.Xml.Serialization.XmlInclude(typeof(DomesticCaseViolencePetitionType))]
    [System.Xml.Serialization.XmlInclude(typeof(DependencyAllegationType))]
    [System.Xml.Serialization.XmlInclude(typeof(ObligationExemptionType))]
    [System.Xml.Serialization.XmlInclude(typeof(ObligationType))]
    [System.Xml.Serialization.XmlInclude(typeof(FinancialObligationType))]
    [System.Xml.Serialization.XmlInclude(typeof(ObligationRecurrenceType))]
    [System.Xml.Serialization.XmlInclude(typeof(DomesticCaseObligationType))]
    [System.Xml.Serialization.XmlInclude(typeof(EnforcementOfficialType))]
    [System.Xml.Serialization.XmlInclude(typeof(BiometricType))]
    [System.Xml.Serialization.XmlInclude(typeof(RegisteredOffenderType))]
    [System.Xml.Serialization.XmlInclude(typeof(FacilityType))]
    [System.Xml.Serialization.XmlInclude(typeof(SupervisionType))]
    [System.Xml.Serialization.XmlInclude(typeof(SubjectType))]
    [System.Xml.Serialization.XmlInclude(typeof(SubjectType3))]
    [System.Xml.Serialization.XmlInclude(typeof(SubjectType1))]
    [System.Xml.Serialization.XmlInclude(typeof(SubjectType2))]
    [System.Xml.Serialization.XmlInclude(typeof(JuvenileType))]
    [System.Xml.Serialization.XmlInclude(typeof(AppellateCivilCaseType))]
    [System.Xml.Serialization.XmlInclude(typeof(AppellateCourtRuleCaseType))]
    [System.Xml.Serialization.XmlInclude(typeof(AppellateCaseRemovedPartyType))]
    [System.Xml.Serialization.XmlInclude(typeof(AppellateCaseAddedPartyType))]
    [System.Xml.Serialization.XmlInclude(typeof(AliasType))]
    [System.Xml.Serialization.XmlInclude(typeof(CaseAugmentationType1))]
    [System.Xml.Serialization.XmlInclude(typeof(CourtEventOnBehalfOfActorType))]
    [System.Xml.Serialization.XmlInclude(typeof(CourtEventActorType))]
    [System.Xml.Serialization.XmlInclude(typeof(ScheduleDayType))]
    [System.Xml.Serialization.XmlInclude(typeof(JudicialOfficialBarMembershipType))]
    [System.Xml.Serialization.XmlInclude(typeof(JudicialOfficialType))]
    [System.Xml.Serialization.XmlInclude(typeof(CaseOfficialType))]
    [System.Xml.Serialization.XmlInclude(typeof(CaseOfficialType1))]
    [System.Xml.Serialization.XmlInclude(typeof(SeverityLevelType))]
    [System.Xml.Serialization.XmlInclude(typeof(ChargeType))]
    [System.Xml.Serialization.XmlInclude(typeof(ChargeType1))]
    [System.Xml.Serialization.XmlInclude(typeof(CourtesyCopiesType))]
    [System.Xml.Serialization.XmlInclude(typeof(SignatureType))]
    [System.Xml.Serialization.XmlInclude(typeof(DocumentSignatureType))]
    [System.Xml.Serialization.XmlInclude(typeof(ErrorType))]
    [System.Xml.Serialization.XmlInclude(typeof(DocumentType))]
    [System.Xml.Serialization.XmlInclude(typeof(AppellateCaseNoticeType))]
    [System.Xml.Serialization.XmlInclude(typeof(DocumentRenditionMetadataType))]
    [System.Xml.Serialization.XmlInclude(typeof(DocumentRenditionType))]
    [System.Xml.Serialization.XmlInclude(typeof(DocumentType1))]
    [System.Xml.Serialization.XmlInclude(typeof(DocumentType2))]
    [System.Xml.Serialization.XmlInclude(typeof(ReviewedDocumentType))]
    [System.Xml.Serialization.XmlInclude(typeof(CourtEventDocumentType))]
    [System.Xml.Serialization.XmlInclude(typeof(CaseFilingType))]
    [System.Xml.Serialization.XmlInclude(typeof(CourtPolicyQueryMessageType))]
    [System.Xml.Serialization.XmlInclude(typeof(ElectronicFilingCallbackMessageType))]
    [System.Xml.Serialization.XmlInclude(typeof(RecordDocketingCallbackMessageType))]
    [System.Xml.Serialization.XmlInclude(typeof(ReviewFilingCallbackMessageType))]
    [System.Xml.Serialization.XmlInclude(typeof(ElectronicFilingMessageType))]
    [System.Xml.Serialization.XmlInclude(typeof(RecordDocketingMessageType))]
    [System.Xml.Serialization.XmlInclude(typeof(CoreFilingMessageType))]
    [System.Xml.Serialization.XmlInclude(typeof(MessageReceiptMessageType))]
    [System.Xml.Serialization.XmlInclude(typeof(MatchingFilingType))]
    [System.Xml.Serialization.XmlInclude(typeof(JurisdictionType))]
    [System.Xml.Serialization.XmlInclude(typeof(StatuteType))]
    [System.Xml.Serialization.XmlInclude(typeof(ElectronicServiceInformationType))]
    [System.Xml.Serialization.XmlInclude(typeof(PersonLanguageType))]
    [System.Xml.Serialization.XmlInclude(typeof(PhysicalFeatureType))]
    [System.Xml.Serialization.XmlInclude(typeof(PersonNameType))]
    [System.Xml.Serialization.XmlInclude(typeof(FingerprintType))]
    [System.Xml.Serialization.XmlInclude(typeof(FingerprintType1))]
    [System.Xml.Serialization.XmlInclude(typeof(FingerprintSetType))]
    [System.Xml.Serialization.XmlInclude(typeof(BinaryType))]
    [System.Xml.Serialization.XmlInclude(typeof(DocumentAttachmentType))]
    [System.Xml.Serialization.XmlInclude(typeof(ImageType))]
    [System.Xml.Serialization.XmlInclude(typeof(DNALocusType))]
    [System.Xml.Serialization.XmlInclude(typeof(DNAType))]
    [System.Xml.Serialization.XmlInclude(typeof(CapabilityType))]
    [System.Xml.Serialization.XmlInclude(typeof(PersonType))]
    [System.Xml.Serialization.XmlInclude(typeof(PersonType1))]
    [System.Xml.Serialization.XmlInclude(typeof(FullTelephoneNumberType))]
    [System.Xml.Serialization.XmlInclude(typeof(NANPTelephoneNumberType))]
    [System.Xml.Serialization.XmlInclude(typeof(InternationalTelephoneNumberType))]
    [System.Xml.Serialization.XmlInclude(typeof(TelephoneNumberType))]
    [System.Xml.Serialization.XmlInclude(typeof(ContactInformationType))]
    [System.Xml.Serialization.XmlInclude(typeof(OrganizationType))]
    [System.Xml.Serialization.XmlInclude(typeof(CourtType))]
    [System.Xml.Serialization.XmlInclude(typeof(EnforcementUnitType))]
    [System.Xml.Serialization.XmlInclude(typeof(OrganizationType1))]
    [System.Xml.Serialization.XmlInclude(typeof(EntityType))]
    [System.Xml.Serialization.XmlInclude(typeof(CaseParticipantType))]
    [System.Xml.Serialization.XmlInclude(typeof(AssociationType))]
    [System.Xml.Serialization.XmlInclude(typeof(PlacementAssociationType))]
    [System.Xml.Serialization.XmlInclude(typeof(ActivityLocationAssociationType))]
    [System.Xml.Serialization.XmlInclude(typeof(DocumentCourtAssociationType))]
    [System.Xml.Serialization.XmlInclude(typeof(PersonChargeAssociationType))]
    [System.Xml.Serialization.XmlInclude(typeof(ViolatedStatuteAssociationType))]
    [System.Xml.Serialization.XmlInclude(typeof(ActivityConveyanceAssociationType))]
    [System.Xml.Serialization.XmlInclude(typeof(DriverLicenseAssociationType))]
    [System.Xml.Serialization.XmlInclude(typeof(GuardianAssociationType))]
    [System.Xml.Serialization.XmlInclude(typeof(GuardianAssociationType1))]
    [System.Xml.Serialization.XmlInclude(typeof(ImmediateFamilyAssociationType))]
    [System.Xml.Serialization.XmlInclude(typeof(PersonAssociationType))]
    [System.Xml.Serialization.XmlInclude(typeof(PersonFiduciaryAssociationType))]
    [System.Xml.Serialization.XmlInclude(typeof(PersonAssociationType1))]
    [System.Xml.Serialization.XmlInclude(typeof(PersonUnionAssociationType))]
    [System.Xml.Serialization.XmlInclude(typeof(MarriageAssociationType))]
    [System.Xml.Serialization.XmlInclude(typeof(PersonContactInformationAssociationType))]
    [System.Xml.Serialization.XmlInclude(typeof(PersonEmploymentAssociationType))]
    [System.Xml.Serialization.XmlInclude(typeof(PersonOrganizationAssociationType))]
    [System.Xml.Serialization.XmlInclude(typeof(PersonOrganizationAssociationType1))]
    [System.Xml.Serialization.XmlInclude(typeof(RelatedActivityAssociationType))]
    [System.Xml.Serialization.XmlInclude(typeof(RelatedCaseAssociationType))]
    [System.Xml.Serialization.XmlInclude(typeof(OrganizationAssociationType))]
    [System.Xml.Serialization.XmlInclude(typeof(OrganizationAssociationType1))]
    [System.Xml.Serialization.XmlInclude(typeof(OrganizationContactInformationAssociationType))]
    [System.Xml.Serialization.XmlInclude(typeof(MeasureType2))]
    [System.Xml.Serialization.XmlInclude(typeof(SpeedMeasureType))]
    [System.Xml.Serialization.XmlInclude(typeof(WeightMeasureType1))]
    [System.Xml.Serialization.XmlInclude(typeof(LengthMeasureType1))]
    [System.Xml.Serialization.XmlInclude(typeof(StreetType))]
    [System.Xml.Serialization.XmlInclude(typeof(StructuredAddressType))]
    [System.Xml.Serialization.XmlInclude(typeof(AddressType1))]
    [System.Xml.Serialization.XmlInclude(typeof(LocationType1))]
    [System.Xml.Serialization.XmlInclude(typeof(CaseDispositionDecisionType))]
    [System.Xml.Serialization.XmlInclude(typeof(DispositionType))]
    [System.Xml.Serialization.XmlInclude(typeof(ChargeDispositionType))]
    [System.Xml.Serialization.XmlInclude(typeof(CaseDispositionType))]
    [System.Xml.Serialization.XmlInclude(typeof(StatusType))]
    [System.Xml.Serialization.XmlInclude(typeof(FilingStatusType))]
    [System.Xml.Serialization.XmlInclude(typeof(MarriageStatusType))]
    [System.Xml.Serialization.XmlInclude(typeof(DateRangeType))]
    [System.Xml.Serialization.XmlInclude(typeof(ActivityType))]
    [System.Xml.Serialization.XmlInclude(typeof(CitationType))]
    [System.Xml.Serialization.XmlInclude(typeof(TermType))]
    [System.Xml.Serialization.XmlInclude(typeof(SentenceType))]
    [System.Xml.Serialization.XmlInclude(typeof(SentenceType1))]
    [System.Xml.Serialization.XmlInclude(typeof(BookingType))]
    [System.Xml.Serialization.XmlInclude(typeof(CourtOrderType))]
    [System.Xml.Serialization.XmlInclude(typeof(DomesticCaseOrderType))]
    [System.Xml.Serialization.XmlInclude(typeof(WarrantType))]
    [System.Xml.Serialization.XmlInclude(typeof(ArrestType))]
    [System.Xml.Serialization.XmlInclude(typeof(CourtEventType))]
    [System.Xml.Serialization.XmlInclude(typeof(CourtEventType1))]
    [System.Xml.Serialization.XmlInclude(typeof(CaseType))]
    [System.Xml.Serialization.XmlInclude(typeof(CivilCaseType))]
    [System.Xml.Serialization.XmlInclude(typeof(BankruptcyCaseType))]
    [System.Xml.Serialization.XmlInclude(typeof(CitationCaseType))]
    [System.Xml.Serialization.XmlInclude(typeof(CriminalCaseType))]
    [System.Xml.Serialization.XmlInclude(typeof(DomesticCaseType))]
    [System.Xml.Serialization.XmlInclude(typeof(JuvenileCaseType))]
    [System.Xml.Serialization.XmlInclude(typeof(AppellateCaseType))]
    [System.Xml.Serialization.XmlInclude(typeof(AppellateCaseType1))]
    [System.Xml.Serialization.XmlInclude(typeof(DriverLicenseWithdrawalType))]
    [System.Xml.Serialization.XmlInclude(typeof(IncidentType))]
    [System.Xml.Serialization.XmlInclude(typeof(ParkingViolationType))]
    [System.Xml.Serialization.XmlInclude(typeof(DelinquentActType))]
    [System.Xml.Serialization.XmlInclude(typeof(StatusOffenseActType))]
    [System.Xml.Serialization.XmlInclude(typeof(DrivingIncidentType))]
    [System.Xml.Serialization.XmlInclude(typeof(DrivingIncidentType1))]
    [System.Xml.Serialization.XmlInclude(typeof(DrivingRestrictionType))]
    [System.Xml.Serialization.XmlInclude(typeof(DateType))]
    [System.Xml.Serialization.XmlInclude(typeof(DriverLicenseBaseType))]
    [System.Xml.Serialization.XmlInclude(typeof(DriverLicenseType))]
    [System.Xml.Serialization.XmlInclude(typeof(IdentificationType))]
    [System.Xml.Serialization.XmlInclude(typeof(DocumentOptionalServiceType))]
    [System.Xml.Serialization.XmlInclude(typeof(UserAuthenticationMessageType))]
    [System.Xml.Serialization.XmlInclude(typeof(SubmissionAgreementMessageType))]
    [System.Xml.Serialization.XmlInclude(typeof(AgreedSubmissionNoticesType))]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public abstract class ComplexObjectType : object, System.ComponentModel.INotifyPropertyChanged {
        
        private string idField;
        
        private string metadataField;
        
        private string linkMetadataField;
        
        /// <summary>
        /// An attribute for an object identifier, which is an unambiguous reference
        /// to an object within an XML instance.
        /// </summary>
        [System.Xml.Serialization.XmlAttributeAttribute(Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="ID")]
        public string id {
            get {
                return this.idField;
            }
            set {
                this.idField = value;
                this.RaisePropertyChanged("id");
            }
        }
        
        /// <summary>
        /// A list of references to one or more pieces of metadata that apply to this
        /// component.
        /// </summary>
        [System.Xml.Serialization.XmlAttributeAttribute(Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="IDREFS")]
        public string metadata {
            get {
                return this.metadataField;
            }
            set {
                this.metadataField = value;
                this.RaisePropertyChanged("metadata");
            }
        }
        
        /// <summary>
        /// A list of references to one or more pieces of metadata that apply to the
        /// relationship between the has-metadata component and the referenced component.
        /// </summary>
        [System.Xml.Serialization.XmlAttributeAttribute(Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="IDREFS")]
        public string linkMetadata {
            get {
                return this.linkMetadataField;
            }
            set {
                this.linkMetadataField = value;
                this.RaisePropertyChanged("linkMetadata");
            }
        }
        
        public event System.ComponentModel.PropertyChangedEventHandler PropertyChanged;
        
        protected void RaisePropertyChanged(string propertyName) {
            System.ComponentModel.PropertyChangedEventHandler propertyChanged = this.PropertyChanged;
            if ((propertyChanged != null)) {
                propertyChanged(this, new System.ComponentModel.PropertyChangedEventArgs(propertyName));
            }
        }
    }
    
    /// <summary>
    /// A data type for an entity about which information is captured.
    /// </summary>
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(CaseParticipantType))]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://niem.gov/niem/niem-core/2.0")]
    public class EntityType : ComplexObjectType {
        
        private object itemField;
        
        private ItemChoiceType itemElementNameField;
        
        /// <summary>
        /// An association between an entity and an organization.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute("EntityOrganization", typeof(OrganizationType), IsNullable=true, Order=0)]
        [System.Xml.Serialization.XmlElementAttribute("EntityOrganizationReference", typeof(ReferenceType1), Order=0)]
        [System.Xml.Serialization.XmlElementAttribute("EntityPerson", typeof(PersonType), IsNullable=true, Order=0)]
        [System.Xml.Serialization.XmlElementAttribute("EntityPersonReference", typeof(ReferenceType1), Order=0)]
        [System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemElementName")]
        public object Item {
            get {
                return this.itemField;
            }
            set {
                this.itemField = value;
                this.RaisePropertyChanged("Item");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=1)]
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public ItemChoiceType ItemElementName {
            get {
                return this.itemElementNameField;
            }
            set {
                this.itemElementNameField = value;
                this.RaisePropertyChanged("ItemElementName");
            }
        }
    }
    
    /// <summary>
    /// A data type for a combination of people and other resources dedicated to a
    /// common purpose.
    /// </summary>
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(CourtType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(EnforcementUnitType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(OrganizationType1))]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://niem.gov/niem/niem-core/2.0")]
    public class OrganizationType : ComplexObjectType {
        
        private IdentificationType organizationIdentificationField;
        
        private LocationType1 organizationLocationField;
        
        private TextType organizationNameField;
        
        private ContactInformationType organizationPrimaryContactInformationField;
        
        private TextType organizationSubUnitNameField;
        
        private IdentificationType organizationTaxIdentificationField;
        
        private TextType organizationUnitNameField;
        
        /// <summary>
        /// An association between an organization and its legal identification.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute(IsNullable=true, Order=0)]
        public IdentificationType OrganizationIdentification {
            get {
                return this.organizationIdentificationField;
            }
            set {
                this.organizationIdentificationField = value;
                this.RaisePropertyChanged("OrganizationIdentification");
            }
        }
        
        /// <summary>
        /// An association between an organization and a location.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute(IsNullable=true, Order=1)]
        public LocationType1 OrganizationLocation {
            get {
                return this.organizationLocationField;
            }
            set {
                this.organizationLocationField = value;
                this.RaisePropertyChanged("OrganizationLocation");
            }
        }
        
        /// <summary>
        /// An association between an organization and its full name.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute(IsNullable=true, Order=2)]
        public TextType OrganizationName {
            get {
                return this.organizationNameField;
            }
            set {
                this.organizationNameField = value;
                this.RaisePropertyChanged("OrganizationName");
            }
        }
        
        /// <summary>
        /// An association between a primary contact channel and an organization.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute(IsNullable=true, Order=3)]
        public ContactInformationType OrganizationPrimaryContactInformation {
            get {
                return this.organizationPrimaryContactInformationField;
            }
            set {
                this.organizationPrimaryContactInformationField = value;
                this.RaisePropertyChanged("OrganizationPrimaryContactInformation");
            }
        }
        
        /// <summary>
        /// An association between an organization and its designated unit name.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute(IsNullable=true, Order=4)]
        public TextType OrganizationSubUnitName {
            get {
                return this.organizationSubUnitNameField;
            }
            set {
                this.organizationSubUnitNameField = value;
                this.RaisePropertyChanged("OrganizationSubUnitName");
            }
        }
        
        /// <summary>
        /// An association between an organization and its U.S. tax id.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute(IsNullable=true, Order=5)]
        public IdentificationType OrganizationTaxIdentification {
            get {
                return this.organizationTaxIdentificationField;
            }
            set {
                this.organizationTaxIdentificationField = value;
                this.RaisePropertyChanged("OrganizationTaxIdentification");
            }
        }
        
        /// <summary>
        /// An association between an organization and its unit name.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute(IsNullable=true, Order=6)]
        public TextType OrganizationUnitName {
            get {
                return this.organizationUnitNameField;
            }
            set {
                this.organizationUnitNameField = value;
                this.RaisePropertyChanged("OrganizationUnitName");
            }
        }
    }
}
