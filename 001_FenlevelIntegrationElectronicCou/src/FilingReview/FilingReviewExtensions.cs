namespace Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview
{
	using System.ServiceModel;
	using System.Xml.Serialization;

	/// <remarks/>
	[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
	[System.SerializableAttribute()]
	[System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.courts.state.mn.us/SubmissionAgreementMessage-1.0")]
	public enum DocumentSecurityNoticeTextType {

		/// <remarks/>
		[System.Xml.Serialization.XmlEnumAttribute("IMPORTANT NOTICE OF RESPONSIBILITY TO DESIGNATE CONFIDENTIAL AND SEALED DOCUMENTS: All filers are responsible for designating confidential or sealed documents prior to transmitting the documents for filing to the court, in compliance with Minn. Gen. R. Prac. 14.06. The designation is made in the Comment Field. This requirement applies to all documents submitted for filing, including attachments. I understand that, when I file, I must comply with court rules requiring filers to designate confidential or sealed documents, or face sanctions. I may also need to request permission from the court to file a document as confidential or sealed. I have read this notice.")]
		a,
	}
	
	/// <remarks/>
	[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
	[System.SerializableAttribute()]
	[System.Xml.Serialization.XmlTypeAttribute(Namespace="http://niem.gov/niem/ansi_d20/2.0")]
	public enum DriverLicenseClassCodeSimpleType {
		
		/// <remarks/>
		M,
		
		/// <remarks/>
		B,
		
		/// <remarks/>
		C,
		
		/// <remarks/>
		A,
	}
	
	/// <remarks/>
	[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
	[System.SerializableAttribute()]
	[System.Xml.Serialization.XmlTypeAttribute(Namespace="http://niem.gov/niem/ansi_d20/2.0")]
	public enum DrivingRestrictionCodeSimpleType {
		
		/// <remarks/>
		J,
		
		/// <remarks/>
		I,
		
		/// <remarks/>
		W,
		
		/// <remarks/>
		L,
		
		/// <remarks/>
		C,
		
		/// <remarks/>
		O,
		
		/// <remarks/>
		B,
		
		/// <remarks/>
		K,
		
		/// <remarks/>
		F,
		
		/// <remarks/>
		E,
		
		/// <remarks/>
		D,
		
		/// <remarks/>
		G,
	}
	
	/// <remarks/>
	[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
	[System.SerializableAttribute()]
	[System.Xml.Serialization.XmlTypeAttribute(Namespace="http://niem.gov/niem/fbi/2.0")]
	public enum EXLCodeSimpleType {
		[XmlEnum("01")]
		Item01,
		
		/// <remarks/>
		[System.Xml.Serialization.XmlEnumAttribute("1")]
		Item1,
		
		/// <remarks/>
		[System.Xml.Serialization.XmlEnumAttribute("3")]
		Item3,
		
		/// <remarks/>
		C,
		
		/// <remarks/>
		D,
		
		/// <remarks/>
		[System.Xml.Serialization.XmlEnumAttribute("05")]
		Item05,
		
		/// <remarks/>
		[System.Xml.Serialization.XmlEnumAttribute("02")]
		Item02,
		
		/// <remarks/>
		A,
		
		/// <remarks/>
		[System.Xml.Serialization.XmlEnumAttribute("03")]
		Item03,
		
		/// <remarks/>
		[System.Xml.Serialization.XmlEnumAttribute("4")]
		Item4,
		
		/// <remarks/>
		B,
		
		/// <remarks/>
		[System.Xml.Serialization.XmlEnumAttribute("2")]
		Item2,

		/// <remarks/>
		[System.Xml.Serialization.XmlEnumAttribute("04")]
		Item04,
		
		/// <remarks/>
		E,
		
		/// <remarks/>
		[System.Xml.Serialization.XmlEnumAttribute("5")]
		Item5,
	}
	
	/// <remarks/>
	[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
	[System.SerializableAttribute()]
	[System.Xml.Serialization.XmlTypeAttribute(Namespace="http://niem.gov/niem/fbi/2.0")]
	public enum EYECodeSimpleType {
		MUL,
		
		/// <remarks/>
		GRY,
		
		/// <remarks/>
		BLK,
		
		/// <remarks/>
		MAR,
		
		/// <remarks/>
		GRN,
		
		/// <remarks/>
		BLU,
		
		/// <remarks/>
		HAZ,
		
		/// <remarks/>
		BRO,
		
		/// <remarks/>
		XXX,
		
		/// <remarks/>
		PNK,
	}
	
	/// <remarks/>
	[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
	[System.SerializableAttribute()]
	[System.Xml.Serialization.XmlTypeAttribute(Namespace="http://niem.gov/niem/fbi/2.0")]
	public enum EthnicityCodeSimpleType {
		
		/// <remarks/>
		U,
		
		/// <remarks/>
		H,
		
		/// <remarks/>
		N,
	}
	
	/// <remarks/>
	[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
	[System.SerializableAttribute()]
	[System.Xml.Serialization.XmlTypeAttribute(Namespace="http://niem.gov/niem/ansi-nist/2.0")]
	public enum FPCCodeSimpleType {
		[XmlEnum("12")]
		Item12,
		
		/// <remarks/>
		[System.Xml.Serialization.XmlEnumAttribute("10")]
		Item10,

		/// <remarks/>
		[System.Xml.Serialization.XmlEnumAttribute("1")]
		Item1,

		/// <remarks/>
		[System.Xml.Serialization.XmlEnumAttribute("255")]
		Item255,

		/// <remarks/>
		[System.Xml.Serialization.XmlEnumAttribute("13")]
		Item13,
		
		/// <remarks/>
		[System.Xml.Serialization.XmlEnumAttribute("3")]
		Item3,
		
		/// <remarks/>
		[System.Xml.Serialization.XmlEnumAttribute("15")]
		Item15,

		/// <remarks/>
		[System.Xml.Serialization.XmlEnumAttribute("2")]
		Item2,
		
		/// <remarks/>
		[System.Xml.Serialization.XmlEnumAttribute("9")]
		Item9,
		
		/// <remarks/>
		[System.Xml.Serialization.XmlEnumAttribute("8")]
		Item8,

		/// <remarks/>
		[System.Xml.Serialization.XmlEnumAttribute("5")]
		Item5,
		
		/// <remarks/>
		[System.Xml.Serialization.XmlEnumAttribute("19")]
		Item19,
		
		/// <remarks/>
		[System.Xml.Serialization.XmlEnumAttribute("7")]
		Item7,
		
		/// <remarks/>
		[System.Xml.Serialization.XmlEnumAttribute("11")]
		Item11,
		
		/// <remarks/>
		[System.Xml.Serialization.XmlEnumAttribute("14")]
		Item14,
		
		/// <remarks/>
		[System.Xml.Serialization.XmlEnumAttribute("0")]
		Item0,
		
		/// <remarks/>
		[System.Xml.Serialization.XmlEnumAttribute("6")]
		Item6,

		/// <remarks/>
		[System.Xml.Serialization.XmlEnumAttribute("4")]
		Item4,
	}
	
	/// <remarks/>
	[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
	[System.SerializableAttribute()]
	[System.Xml.Serialization.XmlTypeAttribute(Namespace="http://niem.gov/niem/nonauthoritative-code/2.0")]
	public enum FamilyKinshipCodeSimpleType {
		
		/// <remarks/>
		marriage,
		
		/// <remarks/>
		foster,
		
		/// <remarks/>
		biological,
		
		/// <remarks/>
		adoption,
	}
	
	/// <remarks/>
	[System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
	[System.ServiceModel.ServiceContractAttribute(Namespace="http://www.courts.state.mn.us/IS/02", ConfigurationName="FilingReview.IFilingReviewService_4_0")]
	public interface IFilingReviewService_4_0 {
		
		// CODEGEN: Generating message contract since the wrapper name (ns1:ECFReviewFiling) of message ns1:ECFReviewFiling does not match the default value (ReviewFiling)
		/// <remarks/>
		[System.ServiceModel.OperationContractAttribute(Action="http://www.courts.state.mn.us/IS/02/ECFReviewFiling", ReplyAction="http://www.courts.state.mn.us/IS/02/ECFReviewFilingResponse")]
		[System.ServiceModel.ServiceKnownTypeAttribute(typeof(ComplexObjectType))]
		[System.ServiceModel.ServiceKnownTypeAttribute(typeof(IdentifierType))]
		[System.ServiceModel.ServiceKnownTypeAttribute(typeof(CodeType))]
		[System.ServiceModel.ServiceKnownTypeAttribute(typeof(TextType1))]
		[System.ServiceModel.ServiceKnownTypeAttribute(typeof(AmountType))]
		[System.ServiceModel.ServiceKnownTypeAttribute(typeof(NameType))]
		[System.ServiceModel.ServiceKnownTypeAttribute(typeof(MeasureType))]
		[System.ServiceModel.ServiceKnownTypeAttribute(typeof(AugmentationType))]
		[System.ServiceModel.ServiceKnownTypeAttribute(typeof(@decimal))]
		[System.ServiceModel.ServiceKnownTypeAttribute(typeof(MetadataType))]
		[System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
		ReviewFilingResponseMessage_4_0 ReviewFiling(ReviewFilingRequestMessage_4_0 request);
		
		// CODEGEN: Generating message contract since the wrapper name (ns1:ECFReviewFiling2) of message ns1:ECFReviewFiling2 does not match the default value (ReviewFiling2)
		/// <remarks/>
		[System.ServiceModel.OperationContractAttribute(Action="http://www.courts.state.mn.us/IS/02/ECFReviewFiling2", ReplyAction="http://www.courts.state.mn.us/IS/02/ECFReviewFilingResponse")]
		[System.ServiceModel.ServiceKnownTypeAttribute(typeof(ComplexObjectType))]
		[System.ServiceModel.ServiceKnownTypeAttribute(typeof(IdentifierType))]
		[System.ServiceModel.ServiceKnownTypeAttribute(typeof(CodeType))]
		[System.ServiceModel.ServiceKnownTypeAttribute(typeof(TextType1))]
		[System.ServiceModel.ServiceKnownTypeAttribute(typeof(AmountType))]
		[System.ServiceModel.ServiceKnownTypeAttribute(typeof(NameType))]
		[System.ServiceModel.ServiceKnownTypeAttribute(typeof(MeasureType))]
		[System.ServiceModel.ServiceKnownTypeAttribute(typeof(AugmentationType))]
		[System.ServiceModel.ServiceKnownTypeAttribute(typeof(@decimal))]
		[System.ServiceModel.ServiceKnownTypeAttribute(typeof(MetadataType))]
		[System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
		ReviewFilingResponseMessage_4_0 ReviewFiling2(ReviewFilingRequestMessage_4_0_1 request);
		
		// CODEGEN: Generating message contract since the wrapper name (ns1:ECFGetFilingList) of message ns1:ECFGetFilingList does not match the default value (GetFilingList)
		/// <remarks/>
		[System.ServiceModel.OperationContractAttribute(Action="http://www.courts.state.mn.us/IS/02/ECFGetFilingList", ReplyAction="http://www.courts.state.mn.us/IS/02/ECFGetFilingListResponse")]
		[System.ServiceModel.ServiceKnownTypeAttribute(typeof(ComplexObjectType))]
		[System.ServiceModel.ServiceKnownTypeAttribute(typeof(IdentifierType))]
		[System.ServiceModel.ServiceKnownTypeAttribute(typeof(CodeType))]
		[System.ServiceModel.ServiceKnownTypeAttribute(typeof(TextType1))]
		[System.ServiceModel.ServiceKnownTypeAttribute(typeof(AmountType))]
		[System.ServiceModel.ServiceKnownTypeAttribute(typeof(NameType))]
		[System.ServiceModel.ServiceKnownTypeAttribute(typeof(MeasureType))]
		[System.ServiceModel.ServiceKnownTypeAttribute(typeof(AugmentationType))]
		[System.ServiceModel.ServiceKnownTypeAttribute(typeof(@decimal))]
		[System.ServiceModel.ServiceKnownTypeAttribute(typeof(MetadataType))]
		[System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
		FilingListResponseMessage_4_0 GetFilingList(FilingListQueryMessage_4_0 request);
		
		// CODEGEN: Generating message contract since the wrapper name (ns1:ECFAuthenticateUser) of message ns1:ECFAuthenticateUser does not match the default value (AuthenticateUser)
		/// <remarks/>
		[System.ServiceModel.OperationContractAttribute(Action="http://www.courts.state.mn.us/IS/02/ECFAuthenticateUser", ReplyAction="http://www.courts.state.mn.us/IS/02/ECFAuthenticateUserResponse")]
		[System.ServiceModel.ServiceKnownTypeAttribute(typeof(ComplexObjectType))]
		[System.ServiceModel.ServiceKnownTypeAttribute(typeof(IdentifierType))]
		[System.ServiceModel.ServiceKnownTypeAttribute(typeof(CodeType))]
		[System.ServiceModel.ServiceKnownTypeAttribute(typeof(TextType1))]
		[System.ServiceModel.ServiceKnownTypeAttribute(typeof(AmountType))]
		[System.ServiceModel.ServiceKnownTypeAttribute(typeof(NameType))]
		[System.ServiceModel.ServiceKnownTypeAttribute(typeof(MeasureType))]
		[System.ServiceModel.ServiceKnownTypeAttribute(typeof(AugmentationType))]
		[System.ServiceModel.ServiceKnownTypeAttribute(typeof(@decimal))]
		[System.ServiceModel.ServiceKnownTypeAttribute(typeof(MetadataType))]
		[System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
		UserAuthenticationResponseMessage_4_0 AuthenticateUser(UserAuthenticationMessage_4_0 request);
	}
	
	/// <remarks/>
	[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
	[System.SerializableAttribute()]
	[System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:oasis:names:tc:legalxml-courtfiling:schema:xsd:CourtPolicyResponseMessage-4.0")]
	public enum CaseTypeCodeSimpleType {
		
		/// <remarks/>
		Appellate,
		
		/// <remarks/>
		Bankruptcy,
		
		/// <remarks/>
		Citation,
		
		/// <remarks/>
		Civil,
		
		/// <remarks/>
		Criminal,
		
		/// <remarks/>
		Domestic,
		
		/// <remarks/>
		Juvenile,
	}
	
	/// <remarks/>
	[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
	[System.SerializableAttribute()]
	[System.Xml.Serialization.XmlTypeAttribute(Namespace="http://niem.gov/niem/fips_10-4/2.0")]
	public enum CountryCodeSimpleType {
		
		/// <remarks/>
		PO,
		
		/// <remarks/>
		WE,
		
		/// <remarks/>
		BN,
		
		/// <remarks/>
		AY,
		
		/// <remarks/>
		AQ,
		
		/// <remarks/>
		PK,
		
		/// <remarks/>
		NS,
		
		/// <remarks/>
		UF,
		
		/// <remarks/>
		CS,
		
		/// <remarks/>
		AG,
		
		/// <remarks/>
		WF,
		
		/// <remarks/>
		GY,
		
		/// <remarks/>
		EU,
		
		/// <remarks/>
		IT,
		
		/// <remarks/>
		TO,
		
		/// <remarks/>
		PE,
		
		/// <remarks/>
		CO,
		
		/// <remarks/>
		MI,
		
		/// <remarks/>
		FP,
		
		/// <remarks/>
		NH,
		
		/// <remarks/>
		SZ,
		
		/// <remarks/>
		LY,
		
		/// <remarks/>
		AR,
		
		/// <remarks/>
		SE,
		
		/// <remarks/>
		GM,
		
		/// <remarks/>
		RM,
		
		/// <remarks/>
		BX,
		
		/// <remarks/>
		SO,
		
		/// <remarks/>
		TU,
		
		/// <remarks/>
		FQ,
		
		/// <remarks/>
		CB,
		
		/// <remarks/>
		HU,
		
		/// <remarks/>
		HO,
		
		/// <remarks/>
		ZI,
		
		/// <remarks/>
		AT,
		
		/// <remarks/>
		CH,
		
		/// <remarks/>
		FR,
		
		/// <remarks/>
		IN,
		
		/// <remarks/>
		SN,
		
		/// <remarks/>
		FI,
		
		/// <remarks/>
		RW,
		
		/// <remarks/>
		OS,
		
		/// <remarks/>
		BM,
		
		/// <remarks/>
		EN,
		
		/// <remarks/>
		IV,
		
		/// <remarks/>
		CV,
		
		/// <remarks/>
		TN,
		
		/// <remarks/>
		CJ,
		
		/// <remarks/>
		JM,
		
		/// <remarks/>
		CF,
		
		/// <remarks/>
		AL,
		
		/// <remarks/>
		LH,
		
		/// <remarks/>
		TI,
		
		/// <remarks/>
		ML,
		
		/// <remarks/>
		BQ,
		
		/// <remarks/>
		PG,
		
		/// <remarks/>
		TX,
		
		/// <remarks/>
		SV,
		
		/// <remarks/>
		RS,
		
		/// <remarks/>
		CU,
		
		/// <remarks/>
		BO,
		
		/// <remarks/>
		TT,
		
		/// <remarks/>
		GB,
		
		/// <remarks/>
		HK,
		
		/// <remarks/>
		BU,
		
		/// <remarks/>
		GV,
		
		/// <remarks/>
		JQ,
		
		/// <remarks/>
		IR,
		
		/// <remarks/>
		UG,
		
		/// <remarks/>
		TD,
		
		/// <remarks/>
		NL,
		
		/// <remarks/>
		JA,
		
		/// <remarks/>
		SW,
		
		/// <remarks/>
		LE,
		
		/// <remarks/>
		SA,
		
		/// <remarks/>
		MC,
		
		/// <remarks/>
		RQ,
		
		/// <remarks/>
		RO,
		
		/// <remarks/>
		IZ,
		
		/// <remarks/>
		WS,
		
		/// <remarks/>
		EZ,
		
		/// <remarks/>
		GH,
		
		/// <remarks/>
		FJ,
		
		/// <remarks/>
		SP,
		
		/// <remarks/>
		MZ,
		
		/// <remarks/>
		CT,
		
		/// <remarks/>
		UZ,
		
		/// <remarks/>
		GQ,
		
		/// <remarks/>
		VQ,
		
		/// <remarks/>
		AJ,
		
		/// <remarks/>
		ET,
		
		/// <remarks/>
		NO,
		
		/// <remarks/>
		JE,
		
		/// <remarks/>
		DQ,
		
		/// <remarks/>
		EI,
		
		/// <remarks/>
		NM,
		
		/// <remarks/>
		BA,
		
		/// <remarks/>
		EK,
		
		/// <remarks/>
		CN,
		
		/// <remarks/>
		LS,
		
		/// <remarks/>
		GZ,
		
		/// <remarks/>
		IM,
		
		/// <remarks/>
		PF,
		
		/// <remarks/>
		TS,
		
		/// <remarks/>
		ES,
		
		/// <remarks/>
		VE,
		
		/// <remarks/>
		MX,
		
		/// <remarks/>
		LG,
		
		/// <remarks/>
		AU,
		
		/// <remarks/>
		GT,
		
		/// <remarks/>
		RP,
		
		/// <remarks/>
		HQ,
		
		/// <remarks/>
		CD,
		
		/// <remarks/>
		QA,
		
		/// <remarks/>
		CR,
		
		/// <remarks/>
		KU,
		
		/// <remarks/>
		LQ,
		
		/// <remarks/>
		PP,
		
		/// <remarks/>
		MQ,
		
		/// <remarks/>
		BG,
		
		/// <remarks/>
		MR,
		
		/// <remarks/>
		ZA,
		
		/// <remarks/>
		PM,
		
		/// <remarks/>
		VI,
		
		/// <remarks/>
		VT,
		
		/// <remarks/>
		MP,
		
		/// <remarks/>
		ER,
		
		/// <remarks/>
		HR,
		
		/// <remarks/>
		ST,
		
		/// <remarks/>
		GI,
		
		/// <remarks/>
		VM,
		
		/// <remarks/>
		IO,
		
		/// <remarks/>
		TW,
		
		/// <remarks/>
		GG,
		
		/// <remarks/>
		HA,
		
		/// <remarks/>
		LT,
		
		/// <remarks/>
		KN,
		
		/// <remarks/>
		MA,
		
		/// <remarks/>
		UV,
		
		/// <remarks/>
		GJ,
		
		/// <remarks/>
		TV,
		
		/// <remarks/>
		NZ,
		
		/// <remarks/>
		BT,
		
		/// <remarks/>
		BL,
		
		/// <remarks/>
		WZ,
		
		/// <remarks/>
		NI,
		
		/// <remarks/>
		IS,
		
		/// <remarks/>
		KQ,
		
		/// <remarks/>
		SL,
		
		/// <remarks/>
		EG,
		
		/// <remarks/>
		HM,
		
		/// <remarks/>
		BF,
		
		/// <remarks/>
		JO,
		
		/// <remarks/>
		CM,
		
		/// <remarks/>
		GL,
		
		/// <remarks/>
		NT,
		
		/// <remarks/>
		DO,
		
		/// <remarks/>
		JU,
		
		/// <remarks/>
		IC,
		
		/// <remarks/>
		SG,
		
		/// <remarks/>
		AA,
		
		/// <remarks/>
		WI,
		
		/// <remarks/>
		CA,
		
		/// <remarks/>
		SC,
		
		/// <remarks/>
		BS,
		
		/// <remarks/>
		NR,
		
		/// <remarks/>
		BP,
		
		/// <remarks/>
		TK,
		
		/// <remarks/>
		MN,
		
		/// <remarks/>
		ID,
		
		/// <remarks/>
		VC,
		
		/// <remarks/>
		FS,
		
		/// <remarks/>
		CK,
		
		/// <remarks/>
		MB,
		
		/// <remarks/>
		AO,
		
		/// <remarks/>
		FO,
		
		/// <remarks/>
		GO,
		
		/// <remarks/>
		GR,
		
		/// <remarks/>
		BV,
		
		/// <remarks/>
		SF,
		
		/// <remarks/>
		PS,
		
		/// <remarks/>
		TL,
		
		/// <remarks/>
		SB,
		
		/// <remarks/>
		AS,
		
		/// <remarks/>
		SY,
		
		/// <remarks/>
		WA,
		
		/// <remarks/>
		FG,
		
		/// <remarks/>
		RE,
		
		/// <remarks/>
		BC,
		
		/// <remarks/>
		KR,
		
		/// <remarks/>
		MF,
		
		/// <remarks/>
		BH,
		
		/// <remarks/>
		NC,
		
		/// <remarks/>
		AM,
		
		/// <remarks/>
		MU,
		
		/// <remarks/>
		NG,
		
		/// <remarks/>
		EC,
		
		/// <remarks/>
		BB,
		
		/// <remarks/>
		MD,
		
		/// <remarks/>
		NU,
		
		/// <remarks/>
		SU,
		
		/// <remarks/>
		BY,
		
		/// <remarks/>
		NF,
		
		/// <remarks/>
		GP,
		
		/// <remarks/>
		SH,
		
		/// <remarks/>
		GK,
		
		/// <remarks/>
		MK,
		
		/// <remarks/>
		WQ,
		
		/// <remarks/>
		CI,
		
		/// <remarks/>
		TE,
		
		/// <remarks/>
		AN,
		
		/// <remarks/>
		MV,
		
		/// <remarks/>
		KG,
		
		/// <remarks/>
		TZ,
		
		/// <remarks/>
		NP,
		
		/// <remarks/>
		UK,
		
		/// <remarks/>
		BK,
		
		/// <remarks/>
		NE,
		
		/// <remarks/>
		MT,
		
		/// <remarks/>
		AC,
		
		/// <remarks/>
		MJ,
		
		/// <remarks/>
		UY,
		
		/// <remarks/>
		UP,
		
		/// <remarks/>
		AE,
		
		/// <remarks/>
		JN,
		
		/// <remarks/>
		LU,
		
		/// <remarks/>
		PA,
		
		/// <remarks/>
		PU,
		
		/// <remarks/>
		US,
		
		/// <remarks/>
		KE,
		
		/// <remarks/>
		CE,
		
		/// <remarks/>
		MO,
		
		/// <remarks/>
		KZ,
		
		/// <remarks/>
		TH,
		
		/// <remarks/>
		GA,
		
		/// <remarks/>
		CY,
		
		/// <remarks/>
		CG,
		
		/// <remarks/>
		SX,
		
		/// <remarks/>
		BR,
		
		/// <remarks/>
		RB,
		
		/// <remarks/>
		DJ,
		
		/// <remarks/>
		IP,
		
		/// <remarks/>
		MY,
		
		/// <remarks/>
		AF,
		
		/// <remarks/>
		PL,
		
		/// <remarks/>
		YM,
		
		/// <remarks/>
		MH,
		
		/// <remarks/>
		PC,
		
		/// <remarks/>
		DA,
		
		/// <remarks/>
		KS,
		
		/// <remarks/>
		AV,
		
		/// <remarks/>
		SM,
		
		/// <remarks/>
		BD,
		
		/// <remarks/>
		LI,
		
		/// <remarks/>
		DR,
		
		/// <remarks/>
		KT,
		
		/// <remarks/>
		MG,
		
		/// <remarks/>
		TP,
		
		/// <remarks/>
		FK,
		
		/// <remarks/>
		LO,
		
		/// <remarks/>
		FM,
		
		/// <remarks/>
		CW,
		
		/// <remarks/>
		SI,
		
		/// <remarks/>
		LA,
		
		/// <remarks/>
		CQ,
		
		/// <remarks/>
		BE,
	}
	
	/// <remarks/>
	[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
	[System.SerializableAttribute()]
	[System.Xml.Serialization.XmlTypeAttribute(Namespace="http://niem.gov/niem/iso_4217/2.0")]
	public enum CurrencyCodeSimpleType {
		
		/// <remarks/>
		MUR,
		
		/// <remarks/>
		UZS,
		
		/// <remarks/>
		YUM,
		
		/// <remarks/>
		SDD,
		
		/// <remarks/>
		SHP,
		
		/// <remarks/>
		XBD,
		
		/// <remarks/>
		IEP,
		
		/// <remarks/>
		ATS,
		
		/// <remarks/>
		MOP,
		
		/// <remarks/>
		PKR,
		
		/// <remarks/>
		KHR,
		
		/// <remarks/>
		HTG,
		
		/// <remarks/>
		ITL,
		
		/// <remarks/>
		GTQ,
		
		/// <remarks/>
		RUB,
		
		/// <remarks/>
		JMD,
		
		/// <remarks/>
		TTD,
		
		/// <remarks/>
		ZWD,
		
		/// <remarks/>
		TZS,
		
		/// <remarks/>
		TJS,
		
		/// <remarks/>
		CVE,
		
		/// <remarks/>
		KZT,
		
		/// <remarks/>
		GYD,
		
		/// <remarks/>
		WST,
		
		/// <remarks/>
		DOP,
		
		/// <remarks/>
		ADP,
		
		/// <remarks/>
		KPW,
		
		/// <remarks/>
		GMD,
		
		/// <remarks/>
		ECV,
		
		/// <remarks/>
		ERN,
		
		/// <remarks/>
		XTS,
		
		/// <remarks/>
		AOR,
		
		/// <remarks/>
		CLF,
		
		/// <remarks/>
		XBC,
		
		/// <remarks/>
		TOP,
		
		/// <remarks/>
		BBD,
		
		/// <remarks/>
		XAU,
		
		/// <remarks/>
		LKR,
		
		/// <remarks/>
		MTL,
		
		/// <remarks/>
		GNF,
		
		/// <remarks/>
		GEL,
		
		/// <remarks/>
		TPE,
		
		/// <remarks/>
		LRD,
		
		/// <remarks/>
		LVL,
		
		/// <remarks/>
		SCR,
		
		/// <remarks/>
		FRF,
		
		/// <remarks/>
		MXN,
		
		/// <remarks/>
		XFO,
		
		/// <remarks/>
		GRD,
		
		/// <remarks/>
		MAD,
		
		/// <remarks/>
		TND,
		
		/// <remarks/>
		MWK,
		
		/// <remarks/>
		XAG,
		
		/// <remarks/>
		XPF,
		
		/// <remarks/>
		JPY,
		
		/// <remarks/>
		SLL,
		
		/// <remarks/>
		AFA,
		
		/// <remarks/>
		MYR,
		
		/// <remarks/>
		PGK,
		
		/// <remarks/>
		NGN,
		
		/// <remarks/>
		STD,
		
		/// <remarks/>
		ZMK,
		
		/// <remarks/>
		XCD,
		
		/// <remarks/>
		BAM,
		
		/// <remarks/>
		XBB,
		
		/// <remarks/>
		GIP,
		
		/// <remarks/>
		CRC,
		
		/// <remarks/>
		TMM,
		
		/// <remarks/>
		KES,
		
		/// <remarks/>
		EUR,
		
		/// <remarks/>
		TWD,
		
		/// <remarks/>
		SAR,
		
		/// <remarks/>
		BWP,
		
		/// <remarks/>
		IQD,
		
		/// <remarks/>
		CAD,
		
		/// <remarks/>
		CHF,
		
		/// <remarks/>
		PAB,
		
		/// <remarks/>
		GBP,
		
		/// <remarks/>
		COP,
		
		/// <remarks/>
		ILS,
		
		/// <remarks/>
		XAF,
		
		/// <remarks/>
		NIO,
		
		/// <remarks/>
		ESP,
		
		/// <remarks/>
		JOD,
		
		/// <remarks/>
		VND,
		
		/// <remarks/>
		LYD,
		
		/// <remarks/>
		SBD,
		
		/// <remarks/>
		MZM,
		
		/// <remarks/>
		EEK,
		
		/// <remarks/>
		USS,
		
		/// <remarks/>
		DZD,
		
		/// <remarks/>
		LBP,
		
		/// <remarks/>
		BEF,
		
		/// <remarks/>
		ZAL,
		
		/// <remarks/>
		CLP,
		
		/// <remarks/>
		UGX,
		
		/// <remarks/>
		HRK,
		
		/// <remarks/>
		BZD,
		
		/// <remarks/>
		BSD,
		
		/// <remarks/>
		LAK,
		
		/// <remarks/>
		ROL,
		
		/// <remarks/>
		BDT,
		
		/// <remarks/>
		MMK,
		
		/// <remarks/>
		CYP,
		
		/// <remarks/>
		XPD,
		
		/// <remarks/>
		MXV,
		
		/// <remarks/>
		HKD,
		
		/// <remarks/>
		SOS,
		
		/// <remarks/>
		KWD,
		
		/// <remarks/>
		KRW,
		
		/// <remarks/>
		PEN,
		
		/// <remarks/>
		AON,
		
		/// <remarks/>
		BGN,
		
		/// <remarks/>
		AWG,
		
		/// <remarks/>
		CDF,
		
		/// <remarks/>
		UAH,
		
		/// <remarks/>
		NLG,
		
		/// <remarks/>
		BRL,
		
		/// <remarks/>
		UYU,
		
		/// <remarks/>
		MVR,
		
		/// <remarks/>
		LUF,
		
		/// <remarks/>
		TJR,
		
		/// <remarks/>
		DEM,
		
		/// <remarks/>
		FKP,
		
		/// <remarks/>
		YER,
		
		/// <remarks/>
		KMF,
		
		/// <remarks/>
		SGD,
		
		/// <remarks/>
		AZM,
		
		/// <remarks/>
		ANG,
		
		/// <remarks/>
		XOF,
		
		/// <remarks/>
		SZL,
		
		/// <remarks/>
		LSL,
		
		/// <remarks/>
		CZK,
		
		/// <remarks/>
		XDR,
		
		/// <remarks/>
		ECS,
		
		/// <remarks/>
		XPT,
		
		/// <remarks/>
		CNY,
		
		/// <remarks/>
		SVC,
		
		/// <remarks/>
		BIF,
		
		/// <remarks/>
		CUP,
		
		/// <remarks/>
		KYD,
		
		/// <remarks/>
		IDR,
		
		/// <remarks/>
		PYG,
		
		/// <remarks/>
		NOK,
		
		/// <remarks/>
		MRO,
		
		/// <remarks/>
		ARS,
		
		/// <remarks/>
		PTE,
		
		/// <remarks/>
		FJD,
		
		/// <remarks/>
		SRG,
		
		/// <remarks/>
		OMR,
		
		/// <remarks/>
		TRL,
		
		/// <remarks/>
		SKK,
		
		/// <remarks/>
		MKD,
		
		/// <remarks/>
		ETB,
		
		/// <remarks/>
		NAD,
		
		/// <remarks/>
		BMD,
		
		/// <remarks/>
		ZAR,
		
		/// <remarks/>
		USD,
		
		/// <remarks/>
		ALL,
		
		/// <remarks/>
		RWF,
		
		/// <remarks/>
		SIT,
		
		/// <remarks/>
		AED,
		
		/// <remarks/>
		QAR,
		
		/// <remarks/>
		RUR,
		
		/// <remarks/>
		BYR,
		
		/// <remarks/>
		NZD,
		
		/// <remarks/>
		MNT,
		
		/// <remarks/>
		IRR,
		
		/// <remarks/>
		VUV,
		
		/// <remarks/>
		SEK,
		
		/// <remarks/>
		MDL,
		
		/// <remarks/>
		SYP,
		
		/// <remarks/>
		INR,
		
		/// <remarks/>
		HNL,
		
		/// <remarks/>
		HUF,
		
		/// <remarks/>
		NPR,
		
		/// <remarks/>
		THB,
		
		/// <remarks/>
		GWP,
		
		/// <remarks/>
		PLN,
		
		/// <remarks/>
		DKK,
		
		/// <remarks/>
		LTL,
		
		/// <remarks/>
		ISK,
		
		/// <remarks/>
		GHC,
		
		/// <remarks/>
		ZRN,
		
		/// <remarks/>
		EGP,
		
		/// <remarks/>
		VEB,
		
		/// <remarks/>
		XBA,
		
		/// <remarks/>
		FIM,
		
		/// <remarks/>
		AMD,
		
		/// <remarks/>
		KGS,
		
		/// <remarks/>
		BGL,
		
		/// <remarks/>
		XFU,
		
		/// <remarks/>
		DJF,
		
		/// <remarks/>
		BHD,
		
		/// <remarks/>
		AUD,
		
		/// <remarks/>
		PHP,
		
		/// <remarks/>
		BND,
		
		/// <remarks/>
		USN,
		
		/// <remarks/>
		MGF,
		
		/// <remarks/>
		BTN,
		
		/// <remarks/>
		XXX,
	}
	
	/// <remarks/>
	[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
	[System.SerializableAttribute()]
	[System.Xml.Serialization.XmlTypeAttribute(Namespace="http://niem.gov/niem/ansi_d20/2.0")]
	public enum AccidentSeverityCodeSimpleType {
		[System.Xml.Serialization.XmlEnumAttribute("3")]
		Item3,
		
		/// <remarks/>
		[System.Xml.Serialization.XmlEnumAttribute("2")]
		Item2,
		
		/// <remarks/>
		[System.Xml.Serialization.XmlEnumAttribute("9")]
		Item9,
		
		/// <remarks/>
		[System.Xml.Serialization.XmlEnumAttribute("5")]
		Item5,
		
		/// <remarks/>
		[System.Xml.Serialization.XmlEnumAttribute("4")]
		Item4,
		
		/// <remarks/>
		[System.Xml.Serialization.XmlEnumAttribute("1")]
		Item1,
	}
	
	/// <remarks/>
	[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
	[System.SerializableAttribute()]
	[System.Xml.Serialization.XmlTypeAttribute(Namespace="http://niem.gov/niem/fbi/2.0")]
	public enum HAICodeSimpleType {
		
		/// <remarks/>
		ONG,
		
		/// <remarks/>
		PNK,
		
		/// <remarks/>
		BLN,
		
		/// <remarks/>
		GRY,
		
		/// <remarks/>
		XXX,
		
		/// <remarks/>
		SDY,
		
		/// <remarks/>
		BRO,
		
		/// <remarks/>
		BLU,
		
		/// <remarks/>
		BLK,
		
		/// <remarks/>
		RED,
		
		/// <remarks/>
		WHI,
		
		/// <remarks/>
		GRN,
		
		/// <remarks/>
		PLE,
	}
	
	/// <remarks/>
	[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
	[System.SerializableAttribute()]
	[System.Xml.Serialization.XmlTypeAttribute(Namespace="http://niem.gov/niem/ansi_d20/2.0")]
	public enum HazMatCodeSimpleType {
		[System.Xml.Serialization.XmlEnumAttribute("1")]
		Item1,
		
		/// <remarks/>
		[System.Xml.Serialization.XmlEnumAttribute("9")]
		Item9,
			
		/// <remarks/>
		[System.Xml.Serialization.XmlEnumAttribute("2")]
		Item2,
	}
}
