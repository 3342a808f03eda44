namespace Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview {
    /// <remarks/>
    [global::System.Xml.Serialization.XmlTypeAttribute(Namespace="http://niem.gov/niem/fbi/2.0")]
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    [global::System.SerializableAttribute()]
    public enum VSTCodeSimpleType {
        
        /// <remarks/>
        TH,
        
        /// <remarks/>
        DI,
        
        /// <remarks/>
        GG,
        
        /// <remarks/>
        AD,
        
        /// <remarks/>
        WE,
        
        /// <remarks/>
        UT,
        
        /// <remarks/>
        SG,
        
        /// <remarks/>
        PV,
        
        /// <remarks/>
        DR,
        
        /// <remarks/>
        [global::System.Xml.Serialization.XmlEnumAttribute("4T")]
        Item4T,
        
        /// <remarks/>
        BC,
        
        /// <remarks/>
        LD,
        
        /// <remarks/>
        BR,
        
        /// <remarks/>
        MD,
        
        /// <remarks/>
        FB,
        
        /// <remarks/>
        HS,
        
        /// <remarks/>
        HV,
        
        /// <remarks/>
        CI,
        
        /// <remarks/>
        BH,
        
        /// <remarks/>
        TO,
        
        /// <remarks/>
        [global::System.Xml.Serialization.XmlEnumAttribute("2P")]
        Item2P,
        
        /// <remarks/>
        CS,
        
        /// <remarks/>
        BP,
        
        /// <remarks/>
        MO,
        
        /// <remarks/>
        TN,
        
        /// <remarks/>
        SH,
        
        /// <remarks/>
        CR,
        
        /// <remarks/>
        SS,
        
        /// <remarks/>
        EB,
        
        /// <remarks/>
        GE,
        
        /// <remarks/>
        LF,
        
        /// <remarks/>
        LK,
        
        /// <remarks/>
        AM,
        
        /// <remarks/>
        HO,
        
        /// <remarks/>
        PM,
        
        /// <remarks/>
        LP,
        
        /// <remarks/>
        LB,
        
        /// <remarks/>
        MY,
        
        /// <remarks/>
        FC,
        
        /// <remarks/>
        [global::System.Xml.Serialization.XmlEnumAttribute("4H")]
        Item4H,
        
        /// <remarks/>
        LT,
        
        /// <remarks/>
        EN,
        
        /// <remarks/>
        PL,
        
        /// <remarks/>
        SE,
        
        /// <remarks/>
        SM,
        
        /// <remarks/>
        MR,
        
        /// <remarks/>
        AR,
        
        /// <remarks/>
        CT,
        
        /// <remarks/>
        DT,
        
        /// <remarks/>
        LG,
        
        /// <remarks/>
        [global::System.Xml.Serialization.XmlEnumAttribute("4D")]
        Item4D,
        
        /// <remarks/>
        FD,
        
        /// <remarks/>
        SO,
        
        /// <remarks/>
        RH,
        
        /// <remarks/>
        BT,
        
        /// <remarks/>
        BU,
        
        /// <remarks/>
        HP,
        
        /// <remarks/>
        CP,
        
        /// <remarks/>
        VA,
        
        /// <remarks/>
        BA,
        
        /// <remarks/>
        TR,
        
        /// <remarks/>
        UL,
        
        /// <remarks/>
        MB,
        
        /// <remarks/>
        FR,
        
        /// <remarks/>
        DS,
        
        /// <remarks/>
        WD,
        
        /// <remarks/>
        DE,
        
        /// <remarks/>
        TF,
        
        /// <remarks/>
        CO,
        
        /// <remarks/>
        SY,
        
        /// <remarks/>
        SD,
        
        /// <remarks/>
        CE,
        
        /// <remarks/>
        BK,
        
        /// <remarks/>
        SZ,
        
        /// <remarks/>
        HE,
        
        /// <remarks/>
        RF,
        
        /// <remarks/>
        GA,
        
        /// <remarks/>
        ST,
        
        /// <remarks/>
        SI,
        
        /// <remarks/>
        [global::System.Xml.Serialization.XmlEnumAttribute("3P")]
        Item3P,
        
        /// <remarks/>
        WS,
        
        /// <remarks/>
        TD,
        
        /// <remarks/>
        GR,
        
        /// <remarks/>
        HD,
        
        /// <remarks/>
        SA,
        
        /// <remarks/>
        LW,
        
        /// <remarks/>
        HA,
        
        /// <remarks/>
        TC,
        
        /// <remarks/>
        WN,
        
        /// <remarks/>
        CM,
        
        /// <remarks/>
        AI,
        
        /// <remarks/>
        HT,
        
        /// <remarks/>
        DY,
        
        /// <remarks/>
        PR,
        
        /// <remarks/>
        BD,
        
        /// <remarks/>
        LL,
        
        /// <remarks/>
        LS,
        
        /// <remarks/>
        MV,
        
        /// <remarks/>
        [global::System.Xml.Serialization.XmlEnumAttribute("1P")]
        Item1P,
        
        /// <remarks/>
        CB,
        
        /// <remarks/>
        [global::System.Xml.Serialization.XmlEnumAttribute("3D")]
        Item3D,
        
        /// <remarks/>
        PK,
        
        /// <remarks/>
        CV,
        
        /// <remarks/>
        HY,
        
        /// <remarks/>
        MT,
        
        /// <remarks/>
        GN,
        
        /// <remarks/>
        MS,
        
        /// <remarks/>
        HM,
        
        /// <remarks/>
        RO,
        
        /// <remarks/>
        GD,
        
        /// <remarks/>
        VT,
        
        /// <remarks/>
        MK,
        
        /// <remarks/>
        CG,
        
        /// <remarks/>
        RD,
        
        /// <remarks/>
        FT,
        
        /// <remarks/>
        [global::System.Xml.Serialization.XmlEnumAttribute("2D")]
        Item2D,
        
        /// <remarks/>
        CK,
        
        /// <remarks/>
        CH,
        
        /// <remarks/>
        LV,
        
        /// <remarks/>
        SW,
        
        /// <remarks/>
        OP,
        
        /// <remarks/>
        HL,
        
        /// <remarks/>
        [global::System.Xml.Serialization.XmlEnumAttribute("3J")]
        Item3J,
        
        /// <remarks/>
        LM,
        
        /// <remarks/>
        MP,
        
        /// <remarks/>
        MJ,
        
        /// <remarks/>
        FL,
        
        /// <remarks/>
        CZ,
        
        /// <remarks/>
        TE,
        
        /// <remarks/>
        TT,
        
        /// <remarks/>
        SQ,
        
        /// <remarks/>
        VN,
        
        /// <remarks/>
        MH,
        
        /// <remarks/>
        [global::System.Xml.Serialization.XmlEnumAttribute("1J")]
        Item1J,
        
        /// <remarks/>
        SC,
        
        /// <remarks/>
        AE,
        
        /// <remarks/>
        [global::System.Xml.Serialization.XmlEnumAttribute("2T")]
        Item2T,
        
        /// <remarks/>
        HR,
        
        /// <remarks/>
        BZ,
        
        /// <remarks/>
        FS,
        
        /// <remarks/>
        DP,
        
        /// <remarks/>
        MF,
        
        /// <remarks/>
        EX,
        
        /// <remarks/>
        HB,
        
        /// <remarks/>
        [global::System.Xml.Serialization.XmlEnumAttribute("2J")]
        Item2J,
        
        /// <remarks/>
        [global::System.Xml.Serialization.XmlEnumAttribute("2H")]
        Item2H,
        
        /// <remarks/>
        TA,
        
        /// <remarks/>
        VC,
        
        /// <remarks/>
        AC,
        
        /// <remarks/>
        MC,
        
        /// <remarks/>
        BG,
    }
}
