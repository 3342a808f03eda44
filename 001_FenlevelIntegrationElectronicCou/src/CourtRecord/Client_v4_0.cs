namespace Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord {
    using System;
    using System.ServiceModel;
    using System.Xml.Serialization;
    
    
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
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://niem.gov/niem/ansi_d20/2.0")]
    public enum AccidentSeverityCodeSimpleType {
        
        /// <remarks/>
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
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    public class CourtRecordService_4_0Client : System.ServiceModel.ClientBase<Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.ICourtRecordService_4_0>, Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.ICourtRecordService_4_0 {
        
        public CourtRecordService_4_0Client() {
        }
        
        public CourtRecordService_4_0Client(string endpointConfigurationName) : 
                base(endpointConfigurationName) {
        }
        
        public CourtRecordService_4_0Client(string endpointConfigurationName, string remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }
        
        public CourtRecordService_4_0Client(string endpointConfigurationName, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }
        
        public CourtRecordService_4_0Client(System.ServiceModel.Channels.Binding binding, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(binding, remoteAddress) {
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.DocumentResponseMessage_4_0 Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.ICourtRecordService_4_0.GetDocument(Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.DocumentQueryMessage_4_0 request) {
            return base.Channel.GetDocument(request);
        }
        
        public Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.DocumentResponseMessageType GetDocument(Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.DocumentQueryMessageType DocumentQueryMessage) {
            Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.DocumentQueryMessage_4_0 inValue = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.DocumentQueryMessage_4_0();
            inValue.DocumentQueryMessage = DocumentQueryMessage;
            Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.DocumentResponseMessage_4_0 retVal = ((Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.ICourtRecordService_4_0)(this)).GetDocument(inValue);
            return retVal.DocumentResponseMessage;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.ServiceInformationResponseMessage_4_0 Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.ICourtRecordService_4_0.GetServiceInformation(Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.ServiceInformationQueryMessage_4_0 request) {
            return base.Channel.GetServiceInformation(request);
        }
        
        public Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.ServiceInformationResponseMessageType GetServiceInformation(Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.FilingUser FilingUser, Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.ServiceInformationQueryMessageType ServiceInformationQueryMessage) {
            Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.ServiceInformationQueryMessage_4_0 inValue = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.ServiceInformationQueryMessage_4_0();
            inValue.FilingUser = FilingUser;
            inValue.ServiceInformationQueryMessage = ServiceInformationQueryMessage;
            Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.ServiceInformationResponseMessage_4_0 retVal = ((Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.ICourtRecordService_4_0)(this)).GetServiceInformation(inValue);
            return retVal.ServiceInformationResponseMessage;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.FirmServiceContactResponseMessage_4_0 Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.ICourtRecordService_4_0.GetFirmServiceContactInformation(Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.FirmServiceContactQueryMessage_4_0 request) {
            return base.Channel.GetFirmServiceContactInformation(request);
        }
        
        public Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.FirmServiceContactResponseMessageType GetFirmServiceContactInformation(Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.FilingUser FilingUser, Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.FirmServiceContactQueryMessageType FirmServiceContactQueryMessage) {
            Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.FirmServiceContactQueryMessage_4_0 inValue = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.FirmServiceContactQueryMessage_4_0();
            inValue.FilingUser = FilingUser;
            inValue.FirmServiceContactQueryMessage = FirmServiceContactQueryMessage;
            Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.FirmServiceContactResponseMessage_4_0 retVal = ((Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.ICourtRecordService_4_0)(this)).GetFirmServiceContactInformation(inValue);
            return retVal.FirmServiceContactResponseMessage;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.AttachServiceContactResponseMessage_4_0 Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.ICourtRecordService_4_0.AttachServiceContact(Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.AttachServiceContactMessage_4_0 request) {
            return base.Channel.AttachServiceContact(request);
        }
        
        public Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.AttachServiceContactResponseMessageType AttachServiceContact(Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.FilingUser FilingUser, Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.AttachServiceContactMessageType AttachServiceContactMessage) {
            Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.AttachServiceContactMessage_4_0 inValue = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.AttachServiceContactMessage_4_0();
            inValue.FilingUser = FilingUser;
            inValue.AttachServiceContactMessage = AttachServiceContactMessage;
            Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.AttachServiceContactResponseMessage_4_0 retVal = ((Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.ICourtRecordService_4_0)(this)).AttachServiceContact(inValue);
            return retVal.AttachServiceContactResponseMessage;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.DetachServiceContactResponseMessage_4_0 Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.ICourtRecordService_4_0.DetachServiceContact(Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.DetachServiceContactMessage_4_0 request) {
            return base.Channel.DetachServiceContact(request);
        }
        
        public Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.DetachServiceContactResponseMessageType DetachServiceContact(Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.FilingUser FilingUser, Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.DetachServiceContactMessageType DetachServiceContactMessage) {
            Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.DetachServiceContactMessage_4_0 inValue = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.DetachServiceContactMessage_4_0();
            inValue.FilingUser = FilingUser;
            inValue.DetachServiceContactMessage = DetachServiceContactMessage;
            Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.DetachServiceContactResponseMessage_4_0 retVal = ((Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.ICourtRecordService_4_0)(this)).DetachServiceContact(inValue);
            return retVal.DetachServiceContactResponseMessage;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.FirmAttorneyResponseMessage_4_0 Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.ICourtRecordService_4_0.GetFirmAttorney(Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.FirmAttorneyQueryMessage_4_0 request) {
            return base.Channel.GetFirmAttorney(request);
        }
        
        public Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.FirmAttorneyResponseMessageType GetFirmAttorney(Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.FilingUser FilingUser, Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.FirmAttorneyQueryMessageType FirmAttorneyQueryMessage) {
            Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.FirmAttorneyQueryMessage_4_0 inValue = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.FirmAttorneyQueryMessage_4_0();
            inValue.FilingUser = FilingUser;
            inValue.FirmAttorneyQueryMessage = FirmAttorneyQueryMessage;
            Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.FirmAttorneyResponseMessage_4_0 retVal = ((Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.ICourtRecordService_4_0)(this)).GetFirmAttorney(inValue);
            return retVal.FirmAttorneyResponseMessage;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.FirmPaymentAccountResponseMessage_4_0 Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.ICourtRecordService_4_0.GetFirmPaymentAccount(Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.FirmPaymentAccountQueryMessage_4_0 request) {
            return base.Channel.GetFirmPaymentAccount(request);
        }
        
        public Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.FirmPaymentAccountResponseMessageType GetFirmPaymentAccount(Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.FilingUser FilingUser, Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.FirmPaymentAccountQueryMessageType FirmPaymentAccountQueryMessage) {
            Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.FirmPaymentAccountQueryMessage_4_0 inValue = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.FirmPaymentAccountQueryMessage_4_0();
            inValue.FilingUser = FilingUser;
            inValue.FirmPaymentAccountQueryMessage = FirmPaymentAccountQueryMessage;
            Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.FirmPaymentAccountResponseMessage_4_0 retVal = ((Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.ICourtRecordService_4_0)(this)).GetFirmPaymentAccount(inValue);
            return retVal.FirmPaymentAccountResponseMessage;
        }
    }
}
