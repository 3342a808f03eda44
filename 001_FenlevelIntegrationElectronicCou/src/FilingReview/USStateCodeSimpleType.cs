namespace Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview {
    /// <summary>
    /// A data type for United States State Codes.
    /// </summary>
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://niem.gov/niem/usps_states/2.0")]
    public enum USStateCodeSimpleType {
        
        KS,
        
        ND,
        
        MA,
        
        GA,
        
        IA,
        
        NH,
        
        MH,
        
        TX,
        
        NV,
        
        OK,
        
        AA,
        
        AK,
        
        PR,
        
        ID,
        
        VT,
        
        SC,
        
        AS,
        
        MT,
        
        WV,
        
        MO,
        
        DC,
        
        WI,
        
        IL,
        
        CO,
        
        VI,
        
        DE,
        
        NJ,
        
        AE,
        
        MP,
        
        MI,
        
        WA,
        
        FM,
        
        CA,
        
        OR,
        
        NY,
        
        NC,
        
        KY,
        
        UT,
        
        MD,
        
        SD,
        
        PW,
        
        CT,
        
        NE,
        
        AZ,
        
        ME,
        
        OH,
        
        HI,
        
        WY,
        
        RI,
        
        AR,
        
        GU,
        
        NM,
        
        PA,
        
        AL,
        
        TN,
        
        MN,
        
        IN,
        
        VA,
        
        LA,
        
        FL,
        
        AP,
        
        MS,
    }
}
