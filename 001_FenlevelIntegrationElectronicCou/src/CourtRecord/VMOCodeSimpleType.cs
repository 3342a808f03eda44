#pragma warning disable 1591

namespace Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord {
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://niem.gov/niem/fbi/2.0")]
    public enum VMOCodeSimpleType {
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("102")]
        Item102,
        
        /// <remarks/>
        MIL,
        
        /// <remarks/>
        PTA,
        
        /// <remarks/>
        GRA,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("200")]
        Item200,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("545")]
        Item545,
        
        /// <remarks/>
        I30,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("765")]
        Item765,
        
        /// <remarks/>
        DLM,
        
        /// <remarks/>
        KAP,
        
        /// <remarks/>
        X3,
        
        /// <remarks/>
        C10,
        
        /// <remarks/>
        RAW,
        
        /// <remarks/>
        HOT,
        
        /// <remarks/>
        SLX,
        
        /// <remarks/>
        GON,
        
        /// <remarks/>
        REQ,
        
        /// <remarks/>
        VIV,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("95")]
        Item95,
        
        /// <remarks/>
        XR4,
        
        /// <remarks/>
        CSM,
        
        /// <remarks/>
        ELN,
        
        /// <remarks/>
        EAG,
        
        /// <remarks/>
        LR,
        
        /// <remarks/>
        DB7,
        
        /// <remarks/>
        GLS,
        
        /// <remarks/>
        EXC,
        
        /// <remarks/>
        CE,
        
        /// <remarks/>
        CST,
        
        /// <remarks/>
        X90,
        
        /// <remarks/>
        SAX,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("412")]
        Item412,
        
        /// <remarks/>
        SRA,
        
        /// <remarks/>
        BAV,
        
        /// <remarks/>
        PRE,
        
        /// <remarks/>
        REA,
        
        /// <remarks/>
        RAL,
        
        /// <remarks/>
        RIM,
        
        /// <remarks/>
        RDX,
        
        /// <remarks/>
        VAR,
        
        /// <remarks/>
        APO,
        
        /// <remarks/>
        FAI,
        
        /// <remarks/>
        LN7,
        
        /// <remarks/>
        CW3,
        
        /// <remarks/>
        B26,
        
        /// <remarks/>
        QTO,
        
        /// <remarks/>
        GRE,
        
        /// <remarks/>
        ION,
        
        /// <remarks/>
        MOC,
        
        /// <remarks/>
        S80,
        
        /// <remarks/>
        JMY,
        
        /// <remarks/>
        ATO,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("710")]
        Item710,
        
        /// <remarks/>
        ENC,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("510")]
        Item510,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("28I")]
        Item28I,
        
        /// <remarks/>
        OPT,
        
        /// <remarks/>
        Z8,
        
        /// <remarks/>
        BLZ,
        
        /// <remarks/>
        SR5,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("900")]
        Item900,
        
        /// <remarks/>
        TRP,
        
        /// <remarks/>
        PHT,
        
        /// <remarks/>
        R32,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("18")]
        Item18,
        
        /// <remarks/>
        IMP,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("90A")]
        Item90A,
        
        /// <remarks/>
        BJA,
        
        /// <remarks/>
        MZ3,
        
        /// <remarks/>
        AS8,
        
        /// <remarks/>
        FPR,
        
        /// <remarks/>
        SC,
        
        /// <remarks/>
        SUF,
        
        /// <remarks/>
        FB,
        
        /// <remarks/>
        E45,
        
        /// <remarks/>
        CPR,
        
        /// <remarks/>
        JAV,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("110")]
        Item110,
        
        /// <remarks/>
        FUS,
        
        /// <remarks/>
        SIG,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("190")]
        Item190,
        
        /// <remarks/>
        ID9,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("348")]
        Item348,
        
        /// <remarks/>
        EXP,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("2ZX")]
        Item2ZX,
        
        /// <remarks/>
        CLR,
        
        /// <remarks/>
        S33,
        
        /// <remarks/>
        RAN,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("505")]
        Item505,
        
        /// <remarks/>
        RS6,
        
        /// <remarks/>
        AS4,
        
        /// <remarks/>
        G4,
        
        /// <remarks/>
        SPR,
        
        /// <remarks/>
        PLU,
        
        /// <remarks/>
        FCX,
        
        /// <remarks/>
        GIP,
        
        /// <remarks/>
        GT,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("440")]
        Item440,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("616")]
        Item616,
        
        /// <remarks/>
        R15,
        
        /// <remarks/>
        ECL,
        
        /// <remarks/>
        G43,
        
        /// <remarks/>
        CRO,
        
        /// <remarks/>
        CJ7,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("325")]
        Item325,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("330")]
        Item330,
        
        /// <remarks/>
        LEG,
        
        /// <remarks/>
        HAW,
        
        /// <remarks/>
        ITA,
        
        /// <remarks/>
        A3,
        
        /// <remarks/>
        SWI,
        
        /// <remarks/>
        REP,
        
        /// <remarks/>
        SKY,
        
        /// <remarks/>
        PRM,
        
        /// <remarks/>
        NIA,
        
        /// <remarks/>
        A10,
        
        /// <remarks/>
        SOV,
        
        /// <remarks/>
        RRV,
        
        /// <remarks/>
        SL6,
        
        /// <remarks/>
        R12,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("400")]
        Item400,
        
        /// <remarks/>
        L7,
        
        /// <remarks/>
        PHA,
        
        /// <remarks/>
        YUK,
        
        /// <remarks/>
        ALO,
        
        /// <remarks/>
        DEV,
        
        /// <remarks/>
        ALP,
        
        /// <remarks/>
        LK5,
        
        /// <remarks/>
        MUR,
        
        /// <remarks/>
        SL5,
        
        /// <remarks/>
        THA,
        
        /// <remarks/>
        STO,
        
        /// <remarks/>
        NY,
        
        /// <remarks/>
        SLS,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("524")]
        Item524,
        
        /// <remarks/>
        EL,
        
        /// <remarks/>
        GOG,
        
        /// <remarks/>
        STM,
        
        /// <remarks/>
        SNI,
        
        /// <remarks/>
        SIW,
        
        /// <remarks/>
        CCR,
        
        /// <remarks/>
        OAS,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("380")]
        Item380,
        
        /// <remarks/>
        M5,
        
        /// <remarks/>
        DAS,
        
        /// <remarks/>
        CRV,
        
        /// <remarks/>
        RSX,
        
        /// <remarks/>
        QUA,
        
        /// <remarks/>
        CHL,
        
        /// <remarks/>
        FOR,
        
        /// <remarks/>
        NEW,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("575")]
        Item575,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("92")]
        Item92,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("ACUR-EL")]
        ACUREL,
        
        /// <remarks/>
        TR6,
        
        /// <remarks/>
        MIN,
        
        /// <remarks/>
        VEC,
        
        /// <remarks/>
        S43,
        
        /// <remarks/>
        MRL,
        
        /// <remarks/>
        MC1,
        
        /// <remarks/>
        SAR,
        
        /// <remarks/>
        G50,
        
        /// <remarks/>
        SKH,
        
        /// <remarks/>
        AVN,
        
        /// <remarks/>
        ELI,
        
        /// <remarks/>
        FRS,
        
        /// <remarks/>
        PCF,
        
        /// <remarks/>
        WAS,
        
        /// <remarks/>
        CL,
        
        /// <remarks/>
        LR3,
        
        /// <remarks/>
        LCR,
        
        /// <remarks/>
        HU2,
        
        /// <remarks/>
        EV1,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("88")]
        Item88,
        
        /// <remarks/>
        A60,
        
        /// <remarks/>
        VGN,
        
        /// <remarks/>
        JTF,
        
        /// <remarks/>
        MAR,
        
        /// <remarks/>
        RX3,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("930")]
        Item930,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("530")]
        Item530,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("1GL")]
        Item1GL,
        
        /// <remarks/>
        DED,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("228")]
        Item228,
        
        /// <remarks/>
        XA,
        
        /// <remarks/>
        SEB,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("310")]
        Item310,
        
        /// <remarks/>
        SAB,
        
        /// <remarks/>
        GS,
        
        /// <remarks/>
        ARR,
        
        /// <remarks/>
        MGO,
        
        /// <remarks/>
        EST,
        
        /// <remarks/>
        XJ6,
        
        /// <remarks/>
        CYN,
        
        /// <remarks/>
        RAD,
        
        /// <remarks/>
        HHR,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("105")]
        Item105,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("1LS")]
        Item1LS,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("230")]
        Item230,
        
        /// <remarks/>
        MIG,
        
        /// <remarks/>
        MTN,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("140")]
        Item140,
        
        /// <remarks/>
        DIA,
        
        /// <remarks/>
        FLS,
        
        /// <remarks/>
        HGH,
        
        /// <remarks/>
        ACC,
        
        /// <remarks/>
        BVD,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("911")]
        Item911,
        
        /// <remarks/>
        SFT,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("610")]
        Item610,
        
        /// <remarks/>
        JET,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("960")]
        Item960,
        
        /// <remarks/>
        XJR,
        
        /// <remarks/>
        PNT,
        
        /// <remarks/>
        TRO,
        
        /// <remarks/>
        R8,
        
        /// <remarks/>
        DUS,
        
        /// <remarks/>
        SHM,
        
        /// <remarks/>
        SED,
        
        /// <remarks/>
        BRK,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("62")]
        Item62,
        
        /// <remarks/>
        ALL,
        
        /// <remarks/>
        MDX,
        
        /// <remarks/>
        INS,
        
        /// <remarks/>
        V40,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("97")]
        Item97,
        
        /// <remarks/>
        CMD,
        
        /// <remarks/>
        VIP,
        
        /// <remarks/>
        GHI,
        
        /// <remarks/>
        GT0,
        
        /// <remarks/>
        TSX,
        
        /// <remarks/>
        SCO,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("250")]
        Item250,
        
        /// <remarks/>
        RS4,
        
        /// <remarks/>
        COR,
        
        /// <remarks/>
        R4,
        
        /// <remarks/>
        GVT,
        
        /// <remarks/>
        TRB,
        
        /// <remarks/>
        MK5,
        
        /// <remarks/>
        MOT,
        
        /// <remarks/>
        KAR,
        
        /// <remarks/>
        FUL,
        
        /// <remarks/>
        NAV,
        
        /// <remarks/>
        U10,
        
        /// <remarks/>
        ZAG,
        
        /// <remarks/>
        SUB,
        
        /// <remarks/>
        PLA,
        
        /// <remarks/>
        CHM,
        
        /// <remarks/>
        F10,
        
        /// <remarks/>
        VAL,
        
        /// <remarks/>
        TNC,
        
        /// <remarks/>
        SMT,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("735")]
        Item735,
        
        /// <remarks/>
        CUS,
        
        /// <remarks/>
        MK6,
        
        /// <remarks/>
        SHA,
        
        /// <remarks/>
        M50,
        
        /// <remarks/>
        KR1,
        
        /// <remarks/>
        XE,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("26P")]
        Item26P,
        
        /// <remarks/>
        FUT,
        
        /// <remarks/>
        KA,
        
        /// <remarks/>
        MPV,
        
        /// <remarks/>
        LX,
        
        /// <remarks/>
        D19,
        
        /// <remarks/>
        NIT,
        
        /// <remarks/>
        FAB,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("504")]
        Item504,
        
        /// <remarks/>
        VIC,
        
        /// <remarks/>
        LHS,
        
        /// <remarks/>
        WHE,
        
        /// <remarks/>
        MIR,
        
        /// <remarks/>
        CAY,
        
        /// <remarks/>
        L6,
        
        /// <remarks/>
        RLY,
        
        /// <remarks/>
        VER,
        
        /// <remarks/>
        TUR,
        
        /// <remarks/>
        TOP,
        
        /// <remarks/>
        TTN,
        
        /// <remarks/>
        G40,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("760")]
        Item760,
        
        /// <remarks/>
        G5,
        
        /// <remarks/>
        MNA,
        
        /// <remarks/>
        CRE,
        
        /// <remarks/>
        VIX,
        
        /// <remarks/>
        NSX,
        
        /// <remarks/>
        MEX,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("84C")]
        Item84C,
        
        /// <remarks/>
        PTH,
        
        /// <remarks/>
        LAF,
        
        /// <remarks/>
        XL7,
        
        /// <remarks/>
        A80,
        
        /// <remarks/>
        MOY,
        
        /// <remarks/>
        ZEP,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("430")]
        Item430,
        
        /// <remarks/>
        SUP,
        
        /// <remarks/>
        C32,
        
        /// <remarks/>
        ALR,
        
        /// <remarks/>
        E32,
        
        /// <remarks/>
        SAV,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("635")]
        Item635,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("122")]
        Item122,
        
        /// <remarks/>
        J12,
        
        /// <remarks/>
        STR,
        
        /// <remarks/>
        SNA,
        
        /// <remarks/>
        DAY,
        
        /// <remarks/>
        BOR,
        
        /// <remarks/>
        GLX,
        
        /// <remarks/>
        RCH,
        
        /// <remarks/>
        F25,
        
        /// <remarks/>
        CLA,
        
        /// <remarks/>
        REG,
        
        /// <remarks/>
        LW,
        
        /// <remarks/>
        PRD,
        
        /// <remarks/>
        EC3,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("350")]
        Item350,
        
        /// <remarks/>
        CHI,
        
        /// <remarks/>
        C22,
        
        /// <remarks/>
        KHA,
        
        /// <remarks/>
        ELE,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("968")]
        Item968,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("220")]
        Item220,
        
        /// <remarks/>
        XLR,
        
        /// <remarks/>
        TRA,
        
        /// <remarks/>
        GAL,
        
        /// <remarks/>
        BUG,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("442")]
        Item442,
        
        /// <remarks/>
        CX7,
        
        /// <remarks/>
        MNH,
        
        /// <remarks/>
        C8,
        
        /// <remarks/>
        ARO,
        
        /// <remarks/>
        CM6,
        
        /// <remarks/>
        R16,
        
        /// <remarks/>
        T15,
        
        /// <remarks/>
        SDK,
        
        /// <remarks/>
        THI,
        
        /// <remarks/>
        MGB,
        
        /// <remarks/>
        RKY,
        
        /// <remarks/>
        CRF,
        
        /// <remarks/>
        EC1,
        
        /// <remarks/>
        LOY,
        
        /// <remarks/>
        TL,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("740")]
        Item740,
        
        /// <remarks/>
        MK3,
        
        /// <remarks/>
        CVN,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("308")]
        Item308,
        
        /// <remarks/>
        XB,
        
        /// <remarks/>
        JEP,
        
        /// <remarks/>
        ALT,
        
        /// <remarks/>
        ROA,
        
        /// <remarks/>
        BAC,
        
        /// <remarks/>
        FZA,
        
        /// <remarks/>
        MAV,
        
        /// <remarks/>
        MON,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("38L")]
        Item38L,
        
        /// <remarks/>
        YAR,
        
        /// <remarks/>
        CAM,
        
        /// <remarks/>
        MX6,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("244")]
        Item244,
        
        /// <remarks/>
        CNC,
        
        /// <remarks/>
        C36,
        
        /// <remarks/>
        V50,
        
        /// <remarks/>
        TAU,
        
        /// <remarks/>
        SLR,
        
        /// <remarks/>
        EQX,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("93")]
        Item93,
        
        /// <remarks/>
        ODY,
        
        /// <remarks/>
        CAV,
        
        /// <remarks/>
        Z3,
        
        /// <remarks/>
        R5,
        
        /// <remarks/>
        FES,
        
        /// <remarks/>
        ESC,
        
        /// <remarks/>
        MEA,
        
        /// <remarks/>
        ENZ,
        
        /// <remarks/>
        DEA,
        
        /// <remarks/>
        GOL,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("151")]
        Item151,
        
        /// <remarks/>
        BOB,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("533")]
        Item533,
        
        /// <remarks/>
        LTC,
        
        /// <remarks/>
        OPI,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("304")]
        Item304,
        
        /// <remarks/>
        SON,
        
        /// <remarks/>
        CK5,
        
        /// <remarks/>
        AA6,
        
        /// <remarks/>
        S20,
        
        /// <remarks/>
        SPW,
        
        /// <remarks/>
        CAT,
        
        /// <remarks/>
        LON,
        
        /// <remarks/>
        FAL,
        
        /// <remarks/>
        PAS,
        
        /// <remarks/>
        GTI,
        
        /// <remarks/>
        QTM,
        
        /// <remarks/>
        XL,
        
        /// <remarks/>
        VIG,
        
        /// <remarks/>
        BRA,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("914")]
        Item914,
        
        /// <remarks/>
        DUN,
        
        /// <remarks/>
        MKT,
        
        /// <remarks/>
        MLN,
        
        /// <remarks/>
        XC9,
        
        /// <remarks/>
        LEO,
        
        /// <remarks/>
        TUN,
        
        /// <remarks/>
        VUE,
        
        /// <remarks/>
        MTS,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("320")]
        Item320,
        
        /// <remarks/>
        TGA,
        
        /// <remarks/>
        CW2,
        
        /// <remarks/>
        FNZ,
        
        /// <remarks/>
        XST,
        
        /// <remarks/>
        PRV,
        
        /// <remarks/>
        ADV,
        
        /// <remarks/>
        MUS,
        
        /// <remarks/>
        FAV,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("98")]
        Item98,
        
        /// <remarks/>
        RAG,
        
        /// <remarks/>
        M3,
        
        /// <remarks/>
        TOR,
        
        /// <remarks/>
        CVT,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("75L")]
        Item75L,
        
        /// <remarks/>
        G47,
        
        /// <remarks/>
        VOY,
        
        /// <remarks/>
        RAV,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("85F")]
        Item85F,
        
        /// <remarks/>
        DUE,
        
        /// <remarks/>
        DB6,
        
        /// <remarks/>
        V35,
        
        /// <remarks/>
        GLE,
        
        /// <remarks/>
        TOW,
        
        /// <remarks/>
        AUR,
        
        /// <remarks/>
        PAL,
        
        /// <remarks/>
        V12,
        
        /// <remarks/>
        STY,
        
        /// <remarks/>
        BIT,
        
        /// <remarks/>
        E43,
        
        /// <remarks/>
        A55,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("129")]
        Item129,
        
        /// <remarks/>
        CHA,
        
        /// <remarks/>
        S70,
        
        /// <remarks/>
        TRS,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("827")]
        Item827,
        
        /// <remarks/>
        CSX,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("164")]
        Item164,
        
        /// <remarks/>
        ENT,
        
        /// <remarks/>
        TUS,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("32I")]
        Item32I,
        
        /// <remarks/>
        GLT,
        
        /// <remarks/>
        OLY,
        
        /// <remarks/>
        F35,
        
        /// <remarks/>
        ML5,
        
        /// <remarks/>
        VIT,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("100")]
        Item100,
        
        /// <remarks/>
        GMQ,
        
        /// <remarks/>
        X19,
        
        /// <remarks/>
        MK7,
        
        /// <remarks/>
        ASC,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("4RN")]
        Item4RN,
        
        /// <remarks/>
        CEL,
        
        /// <remarks/>
        CBO,
        
        /// <remarks/>
        PRK,
        
        /// <remarks/>
        RL,
        
        /// <remarks/>
        OXF,
        
        /// <remarks/>
        WES,
        
        /// <remarks/>
        SKW,
        
        /// <remarks/>
        TES,
        
        /// <remarks/>
        RR,
        
        /// <remarks/>
        NEV,
        
        /// <remarks/>
        GCH,
        
        /// <remarks/>
        UNO,
        
        /// <remarks/>
        STE,
        
        /// <remarks/>
        VCS,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("535")]
        Item535,
        
        /// <remarks/>
        POL,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("645")]
        Item645,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("750")]
        Item750,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("260")]
        Item260,
        
        /// <remarks/>
        MAG,
        
        /// <remarks/>
        PUL,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("850")]
        Item850,
        
        /// <remarks/>
        LUM,
        
        /// <remarks/>
        TIP,
        
        /// <remarks/>
        ARI,
        
        /// <remarks/>
        FJC,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("3GT")]
        Item3GT,
        
        /// <remarks/>
        PAC,
        
        /// <remarks/>
        SM,
        
        /// <remarks/>
        PL4,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("26S")]
        Item26S,
        
        /// <remarks/>
        DYN,
        
        /// <remarks/>
        MTZ,
        
        /// <remarks/>
        C43,
        
        /// <remarks/>
        SRX,
        
        /// <remarks/>
        CNT,
        
        /// <remarks/>
        VIB,
        
        /// <remarks/>
        XTY,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("500")]
        Item500,
        
        /// <remarks/>
        RX4,
        
        /// <remarks/>
        TRK,
        
        /// <remarks/>
        S60,
        
        /// <remarks/>
        LAG,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("75")]
        Item75,
        
        /// <remarks/>
        RAP,
        
        /// <remarks/>
        XJC,
        
        /// <remarks/>
        F40,
        
        /// <remarks/>
        TAH,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("600")]
        Item600,
        
        /// <remarks/>
        E42,
        
        /// <remarks/>
        SAL,
        
        /// <remarks/>
        BIS,
        
        /// <remarks/>
        RRU,
        
        /// <remarks/>
        NBR,
        
        /// <remarks/>
        B25,
        
        /// <remarks/>
        POW,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("544")]
        Item544,
        
        /// <remarks/>
        WIN,
        
        /// <remarks/>
        AST,
        
        /// <remarks/>
        TC,
        
        /// <remarks/>
        TRZ,
        
        /// <remarks/>
        LIM,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("203")]
        Item203,
        
        /// <remarks/>
        KAD,
        
        /// <remarks/>
        VEL,
        
        /// <remarks/>
        ELC,
        
        /// <remarks/>
        J30,
        
        /// <remarks/>
        SCA,
        
        /// <remarks/>
        PUN,
        
        /// <remarks/>
        SE,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("425")]
        Item425,
        
        /// <remarks/>
        E55,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("525")]
        Item525,
        
        /// <remarks/>
        MR2,
        
        /// <remarks/>
        SVX,
        
        /// <remarks/>
        CHK,
        
        /// <remarks/>
        COM,
        
        /// <remarks/>
        CTA,
        
        /// <remarks/>
        DIP,
        
        /// <remarks/>
        VGR,
        
        /// <remarks/>
        D21,
        
        /// <remarks/>
        HOR,
        
        /// <remarks/>
        VIR,
        
        /// <remarks/>
        HON,
        
        /// <remarks/>
        MER,
        
        /// <remarks/>
        EC2,
        
        /// <remarks/>
        LS8,
        
        /// <remarks/>
        SCT,
        
        /// <remarks/>
        S10,
        
        /// <remarks/>
        R10,
        
        /// <remarks/>
        SPE,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("125")]
        Item125,
        
        /// <remarks/>
        KOR,
        
        /// <remarks/>
        MET,
        
        /// <remarks/>
        CAB,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("512")]
        Item512,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("219")]
        Item219,
        
        /// <remarks/>
        FUR,
        
        /// <remarks/>
        AVA,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("210")]
        Item210,
        
        /// <remarks/>
        RNG,
        
        /// <remarks/>
        SSE,
        
        /// <remarks/>
        MII,
        
        /// <remarks/>
        AXI,
        
        /// <remarks/>
        RAM,
        
        /// <remarks/>
        ISE,
        
        /// <remarks/>
        BRO,
        
        /// <remarks/>
        ECP,
        
        /// <remarks/>
        FIR,
        
        /// <remarks/>
        ELA,
        
        /// <remarks/>
        SID,
        
        /// <remarks/>
        HEA,
        
        /// <remarks/>
        SAT,
        
        /// <remarks/>
        RX8,
        
        /// <remarks/>
        LEC,
        
        /// <remarks/>
        B20,
        
        /// <remarks/>
        V70,
        
        /// <remarks/>
        CTV,
        
        /// <remarks/>
        G45,
        
        /// <remarks/>
        SSK,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("612")]
        Item612,
        
        /// <remarks/>
        TR4,
        
        /// <remarks/>
        STS,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("745")]
        Item745,
        
        /// <remarks/>
        LT2,
        
        /// <remarks/>
        VED,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("450")]
        Item450,
        
        /// <remarks/>
        VNQ,
        
        /// <remarks/>
        CVR,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("28")]
        Item28,
        
        /// <remarks/>
        A90,
        
        /// <remarks/>
        EVP,
        
        /// <remarks/>
        SAP,
        
        /// <remarks/>
        PLT,
        
        /// <remarks/>
        SIC,
        
        /// <remarks/>
        LUC,
        
        /// <remarks/>
        SOM,
        
        /// <remarks/>
        FX4,
        
        /// <remarks/>
        GIU,
        
        /// <remarks/>
        TSP,
        
        /// <remarks/>
        DAR,
        
        /// <remarks/>
        E10,
        
        /// <remarks/>
        ALI,
        
        /// <remarks/>
        LBY,
        
        /// <remarks/>
        AZT,
        
        /// <remarks/>
        SOL,
        
        /// <remarks/>
        CMP,
        
        /// <remarks/>
        B23,
        
        /// <remarks/>
        EXE,
        
        /// <remarks/>
        S22,
        
        /// <remarks/>
        DLT,
        
        /// <remarks/>
        LAR,
        
        /// <remarks/>
        ROD,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("99")]
        Item99,
        
        /// <remarks/>
        AAV,
        
        /// <remarks/>
        KAL,
        
        /// <remarks/>
        SL,
        
        /// <remarks/>
        HUS,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("340")]
        Item340,
        
        /// <remarks/>
        JAL,
        
        /// <remarks/>
        BRE,
        
        /// <remarks/>
        SPT,
        
        /// <remarks/>
        THU,
        
        /// <remarks/>
        ENS,
        
        /// <remarks/>
        IMA,
        
        /// <remarks/>
        SLV,
        
        /// <remarks/>
        COL,
        
        /// <remarks/>
        ZX2,
        
        /// <remarks/>
        MGG,
        
        /// <remarks/>
        FE2,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("924")]
        Item924,
        
        /// <remarks/>
        AX,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("328")]
        Item328,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("633")]
        Item633,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("24Z")]
        Item24Z,
        
        /// <remarks/>
        J10,
        
        /// <remarks/>
        TR3,
        
        /// <remarks/>
        Q45,
        
        /// <remarks/>
        LID,
        
        /// <remarks/>
        CW1,
        
        /// <remarks/>
        B30,
        
        /// <remarks/>
        CLI,
        
        /// <remarks/>
        GVY,
        
        /// <remarks/>
        G75,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("733")]
        Item733,
        
        /// <remarks/>
        VRN,
        
        /// <remarks/>
        AER,
        
        /// <remarks/>
        ELS,
        
        /// <remarks/>
        B40,
        
        /// <remarks/>
        FGO,
        
        /// <remarks/>
        BWD,
        
        /// <remarks/>
        MIS,
        
        /// <remarks/>
        SW,
        
        /// <remarks/>
        GLC,
        
        /// <remarks/>
        TVL,
        
        /// <remarks/>
        EVE,
        
        /// <remarks/>
        MNR,
        
        /// <remarks/>
        JTS,
        
        /// <remarks/>
        SYC,
        
        /// <remarks/>
        SRB,
        
        /// <remarks/>
        MAI,
        
        /// <remarks/>
        AZU,
        
        /// <remarks/>
        IPR,
        
        /// <remarks/>
        MUL,
        
        /// <remarks/>
        BON,
        
        /// <remarks/>
        XKR,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("25")]
        Item25,
        
        /// <remarks/>
        HAN,
        
        /// <remarks/>
        SEV,
        
        /// <remarks/>
        QX4,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("928")]
        Item928,
        
        /// <remarks/>
        DEL,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("160")]
        Item160,
        
        /// <remarks/>
        ML4,
        
        /// <remarks/>
        SPN,
        
        /// <remarks/>
        MAT,
        
        /// <remarks/>
        RIV,
        
        /// <remarks/>
        CAP,
        
        /// <remarks/>
        PHO,
        
        /// <remarks/>
        CL4,
        
        /// <remarks/>
        ROY,
        
        /// <remarks/>
        A40,
        
        /// <remarks/>
        J72,
        
        /// <remarks/>
        XTR,
        
        /// <remarks/>
        FRD,
        
        /// <remarks/>
        CON,
        
        /// <remarks/>
        HOL,
        
        /// <remarks/>
        C28,
        
        /// <remarks/>
        SB,
        
        /// <remarks/>
        SUR,
        
        /// <remarks/>
        GTV,
        
        /// <remarks/>
        CAR,
        
        /// <remarks/>
        ULY,
        
        /// <remarks/>
        BOX,
        
        /// <remarks/>
        PAR,
        
        /// <remarks/>
        MTH,
        
        /// <remarks/>
        EPD,
        
        /// <remarks/>
        ATL,
        
        /// <remarks/>
        RX7,
        
        /// <remarks/>
        MGC,
        
        /// <remarks/>
        NEO,
        
        /// <remarks/>
        SFE,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("42L")]
        Item42L,
        
        /// <remarks/>
        XKE,
        
        /// <remarks/>
        TEM,
        
        /// <remarks/>
        LAU,
        
        /// <remarks/>
        MK8,
        
        /// <remarks/>
        VEG,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("940")]
        Item940,
        
        /// <remarks/>
        FRF,
        
        /// <remarks/>
        GTP,
        
        /// <remarks/>
        V15,
        
        /// <remarks/>
        FE,
        
        /// <remarks/>
        AS6,
        
        /// <remarks/>
        RX,
        
        /// <remarks/>
        SL2,
        
        /// <remarks/>
        C70,
        
        /// <remarks/>
        XJS,
        
        /// <remarks/>
        NIV,
        
        /// <remarks/>
        L45,
        
        /// <remarks/>
        RGL,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("180")]
        Item180,
        
        /// <remarks/>
        SX4,
        
        /// <remarks/>
        SP6,
        
        /// <remarks/>
        PIN,
        
        /// <remarks/>
        CYL,
        
        /// <remarks/>
        CYC,
        
        /// <remarks/>
        MOA,
        
        /// <remarks/>
        ACV,
        
        /// <remarks/>
        KR,
        
        /// <remarks/>
        GLF,
        
        /// <remarks/>
        TI,
        
        /// <remarks/>
        WAG,
        
        /// <remarks/>
        V90,
        
        /// <remarks/>
        ANG,
        
        /// <remarks/>
        HLX,
        
        /// <remarks/>
        VRS,
        
        /// <remarks/>
        C24,
        
        /// <remarks/>
        WAV,
        
        /// <remarks/>
        G35,
        
        /// <remarks/>
        GS3,
        
        /// <remarks/>
        BER,
        
        /// <remarks/>
        IS3,
        
        /// <remarks/>
        EGT,
        
        /// <remarks/>
        SCP,
        
        /// <remarks/>
        FOX,
        
        /// <remarks/>
        TRE,
        
        /// <remarks/>
        MIC,
        
        /// <remarks/>
        MK4,
        
        /// <remarks/>
        GT6,
        
        /// <remarks/>
        MAN,
        
        /// <remarks/>
        VOG,
        
        /// <remarks/>
        LES,
        
        /// <remarks/>
        CTS,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("131")]
        Item131,
        
        /// <remarks/>
        S90,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("4R")]
        Item4R,
        
        /// <remarks/>
        TCN,
        
        /// <remarks/>
        MKL,
        
        /// <remarks/>
        ULT,
        
        /// <remarks/>
        ATR,
        
        /// <remarks/>
        GPA,
        
        /// <remarks/>
        CAN,
        
        /// <remarks/>
        AMA,
        
        /// <remarks/>
        TRG,
        
        /// <remarks/>
        S30,
        
        /// <remarks/>
        HOM,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("96")]
        Item96,
        
        /// <remarks/>
        TBZ,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("630")]
        Item630,
        
        /// <remarks/>
        DP,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("456")]
        Item456,
        
        /// <remarks/>
        SSP,
        
        /// <remarks/>
        SEN,
        
        /// <remarks/>
        WIL,
        
        /// <remarks/>
        MZ5,
        
        /// <remarks/>
        RAH,
        
        /// <remarks/>
        CJ6,
        
        /// <remarks/>
        COB,
        
        /// <remarks/>
        GRT,
        
        /// <remarks/>
        MG1,
        
        /// <remarks/>
        YUG,
        
        /// <remarks/>
        FLM,
        
        /// <remarks/>
        SLH,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("3TI")]
        Item3TI,
        
        /// <remarks/>
        LTD,
        
        /// <remarks/>
        M6,
        
        /// <remarks/>
        LEM,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("85C")]
        Item85C,
        
        /// <remarks/>
        F55,
        
        /// <remarks/>
        A2,
        
        /// <remarks/>
        ASP,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("61")]
        Item61,
        
        /// <remarks/>
        REB,
        
        /// <remarks/>
        DIS,
        
        /// <remarks/>
        SQU,
        
        /// <remarks/>
        INV,
        
        /// <remarks/>
        TRN,
        
        /// <remarks/>
        SCI,
        
        /// <remarks/>
        CVC,
        
        /// <remarks/>
        CEN,
        
        /// <remarks/>
        VIS,
        
        /// <remarks/>
        TG0,
        
        /// <remarks/>
        ELL,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("124")]
        Item124,
        
        /// <remarks/>
        TYP,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("120")]
        Item120,
        
        /// <remarks/>
        NOV,
        
        /// <remarks/>
        GTX,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("206")]
        Item206,
        
        /// <remarks/>
        BET,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("810")]
        Item810,
        
        /// <remarks/>
        EPI,
        
        /// <remarks/>
        DRA,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("20")]
        Item20,
        
        /// <remarks/>
        LOT,
        
        /// <remarks/>
        SNF,
        
        /// <remarks/>
        XT6,
        
        /// <remarks/>
        TAL,
        
        /// <remarks/>
        JAC,
        
        /// <remarks/>
        V8,
        
        /// <remarks/>
        ECO,
        
        /// <remarks/>
        CIM,
        
        /// <remarks/>
        GSP,
        
        /// <remarks/>
        GIS,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("30")]
        Item30,
        
        /// <remarks/>
        AXX,
        
        /// <remarks/>
        SIS,
        
        /// <remarks/>
        CPS,
        
        /// <remarks/>
        M12,
        
        /// <remarks/>
        I35,
        
        /// <remarks/>
        R33,
        
        /// <remarks/>
        F45,
        
        /// <remarks/>
        GOF,
        
        /// <remarks/>
        SPO,
        
        /// <remarks/>
        FRT,
        
        /// <remarks/>
        AM6,
        
        /// <remarks/>
        G6,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("150")]
        Item150,
        
        /// <remarks/>
        TR8,
        
        /// <remarks/>
        CLT,
        
        /// <remarks/>
        OMI,
        
        /// <remarks/>
        REL,
        
        /// <remarks/>
        DTS,
        
        /// <remarks/>
        XJ,
        
        /// <remarks/>
        TT,
        
        /// <remarks/>
        AA8,
        
        /// <remarks/>
        SPY,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("550")]
        Item550,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("825")]
        Item825,
        
        /// <remarks/>
        SUM,
        
        /// <remarks/>
        C55,
        
        /// <remarks/>
        LK3,
        
        /// <remarks/>
        T10,
        
        /// <remarks/>
        F65,
        
        /// <remarks/>
        C65,
        
        /// <remarks/>
        REK,
        
        /// <remarks/>
        CIR,
        
        /// <remarks/>
        NUB,
        
        /// <remarks/>
        VEM,
        
        /// <remarks/>
        TER,
        
        /// <remarks/>
        CRK,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("880")]
        Item880,
        
        /// <remarks/>
        PUR,
        
        /// <remarks/>
        FRE,
        
        /// <remarks/>
        MIU,
        
        /// <remarks/>
        GS4,
        
        /// <remarks/>
        BEL,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("520")]
        Item520,
        
        /// <remarks/>
        CMM,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("3L")]
        Item3L,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("60")]
        Item60,
        
        /// <remarks/>
        DEN,
        
        /// <remarks/>
        CJ8,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("130")]
        Item130,
        
        /// <remarks/>
        FOC,
        
        /// <remarks/>
        L43,
        
        /// <remarks/>
        OCT,
        
        /// <remarks/>
        SPC,
        
        /// <remarks/>
        RC,
        
        /// <remarks/>
        EPC,
        
        /// <remarks/>
        XK,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("300")]
        Item300,
        
        /// <remarks/>
        MAL,
        
        /// <remarks/>
        S40,
        
        /// <remarks/>
        F15,
        
        /// <remarks/>
        AUD,
        
        /// <remarks/>
        MGT,
        
        /// <remarks/>
        MYS,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("74I")]
        Item74I,
        
        /// <remarks/>
        DUR,
        
        /// <remarks/>
        PIO,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("405")]
        Item405,
        
        /// <remarks/>
        M30,
        
        /// <remarks/>
        C25,
        
        /// <remarks/>
        R17,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("2CV")]
        Item2CV,
        
        /// <remarks/>
        CH2,
        
        /// <remarks/>
        RNO,
        
        /// <remarks/>
        AMX,
        
        /// <remarks/>
        CL6,
        
        /// <remarks/>
        LBN,
        
        /// <remarks/>
        COQ,
        
        /// <remarks/>
        ESP,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("2SX")]
        Item2SX,
        
        /// <remarks/>
        PER,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("403")]
        Item403,
        
        /// <remarks/>
        DL,
        
        /// <remarks/>
        MTX,
        
        /// <remarks/>
        OME,
        
        /// <remarks/>
        ENV,
        
        /// <remarks/>
        MAU,
        
        /// <remarks/>
        TBR,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("240")]
        Item240,
        
        /// <remarks/>
        TK,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("626")]
        Item626,
        
        /// <remarks/>
        G25,
        
        /// <remarks/>
        S65,
        
        /// <remarks/>
        DAU,
        
        /// <remarks/>
        CIV,
        
        /// <remarks/>
        GL,
        
        /// <remarks/>
        DB5,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("618")]
        Item618,
        
        /// <remarks/>
        XPL,
        
        /// <remarks/>
        RAB,
        
        /// <remarks/>
        M35,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("808")]
        Item808,
        
        /// <remarks/>
        C23,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("2P2")]
        Item2P2,
        
        /// <remarks/>
        TIB,
        
        /// <remarks/>
        GLW,
        
        /// <remarks/>
        STA,
        
        /// <remarks/>
        LEB,
        
        /// <remarks/>
        G55,
        
        /// <remarks/>
        CRA,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("604")]
        Item604,
        
        /// <remarks/>
        SPI,
        
        /// <remarks/>
        ARM,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("245")]
        Item245,
        
        /// <remarks/>
        AVE,
        
        /// <remarks/>
        XG,
        
        /// <remarks/>
        PL8,
        
        /// <remarks/>
        LIL,
        
        /// <remarks/>
        TRL,
        
        /// <remarks/>
        EDV,
        
        /// <remarks/>
        COA,
        
        /// <remarks/>
        GIT,
        
        /// <remarks/>
        INT,
        
        /// <remarks/>
        BLM,
        
        /// <remarks/>
        EUR,
        
        /// <remarks/>
        LUX,
        
        /// <remarks/>
        MID,
        
        /// <remarks/>
        TRW,
        
        /// <remarks/>
        PRO,
        
        /// <remarks/>
        X5,
        
        /// <remarks/>
        SL3,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("113")]
        Item113,
        
        /// <remarks/>
        KIN,
        
        /// <remarks/>
        TRV,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("404")]
        Item404,
        
        /// <remarks/>
        LAS,
        
        /// <remarks/>
        PRW,
        
        /// <remarks/>
        RNR,
        
        /// <remarks/>
        B22,
        
        /// <remarks/>
        SAF,
        
        /// <remarks/>
        MGA,
        
        /// <remarks/>
        FRY,
        
        /// <remarks/>
        TR7,
        
        /// <remarks/>
        JUS,
        
        /// <remarks/>
        SKT,
        
        /// <remarks/>
        CRU,
        
        /// <remarks/>
        CRL,
        
        /// <remarks/>
        CBT,
        
        /// <remarks/>
        AMG,
        
        /// <remarks/>
        UPL,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("540")]
        Item540,
        
        /// <remarks/>
        R35,
        
        /// <remarks/>
        LAN,
        
        /// <remarks/>
        SSR,
        
        /// <remarks/>
        C35,
        
        /// <remarks/>
        HU3,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("323")]
        Item323,
        
        /// <remarks/>
        LMA,
        
        /// <remarks/>
        BEA,
        
        /// <remarks/>
        J20,
        
        /// <remarks/>
        MZ6,
        
        /// <remarks/>
        TF,
        
        /// <remarks/>
        AZR,
        
        /// <remarks/>
        LYN,
        
        /// <remarks/>
        PON,
        
        /// <remarks/>
        FIE,
        
        /// <remarks/>
        RID,
        
        /// <remarks/>
        F85,
        
        /// <remarks/>
        G20,
        
        /// <remarks/>
        BAL,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("34L")]
        Item34L,
        
        /// <remarks/>
        VEN,
        
        /// <remarks/>
        AVO,
        
        /// <remarks/>
        MAX,
        
        /// <remarks/>
        AOW,
        
        /// <remarks/>
        HER,
        
        /// <remarks/>
        MED,
        
        /// <remarks/>
        MOD,
        
        /// <remarks/>
        XC7,
        
        /// <remarks/>
        C15,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("356")]
        Item356,
        
        /// <remarks/>
        AGT,
        
        /// <remarks/>
        LS,
        
        /// <remarks/>
        E30,
        
        /// <remarks/>
        JAR,
        
        /// <remarks/>
        XTC,
        
        /// <remarks/>
        ETY,
        
        /// <remarks/>
        HUM,
        
        /// <remarks/>
        CUT,
        
        /// <remarks/>
        ARN,
        
        /// <remarks/>
        LUV,
        
        /// <remarks/>
        GRD,
        
        /// <remarks/>
        BRW,
        
        /// <remarks/>
        SOR,
        
        /// <remarks/>
        BRZ,
        
        /// <remarks/>
        IND,
        
        /// <remarks/>
        NX,
        
        /// <remarks/>
        GLD,
        
        /// <remarks/>
        FSY,
        
        /// <remarks/>
        CJ5,
        
        /// <remarks/>
        R25,
        
        /// <remarks/>
        CNF,
        
        /// <remarks/>
        ELD,
        
        /// <remarks/>
        TOY,
        
        /// <remarks/>
        RDV,
        
        /// <remarks/>
        MK2,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("318")]
        Item318,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("208")]
        Item208,
        
        /// <remarks/>
        SEP,
        
        /// <remarks/>
        MIA,
        
        /// <remarks/>
        GST,
        
        /// <remarks/>
        PRI,
        
        /// <remarks/>
        COY,
        
        /// <remarks/>
        FLA,
        
        /// <remarks/>
        BRT,
        
        /// <remarks/>
        SUN,
        
        /// <remarks/>
        Q56,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("929")]
        Item929,
        
        /// <remarks/>
        XK8,
        
        /// <remarks/>
        RDR,
        
        /// <remarks/>
        COU,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("7LR")]
        Item7LR,
        
        /// <remarks/>
        MTA,
        
        /// <remarks/>
        PAT,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("560")]
        Item560,
        
        /// <remarks/>
        SPS,
        
        /// <remarks/>
        QST,
        
        /// <remarks/>
        FRO,
        
        /// <remarks/>
        AA4,
        
        /// <remarks/>
        ETO,
        
        /// <remarks/>
        L47,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("420")]
        Item420,
        
        /// <remarks/>
        XJ8,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("280")]
        Item280,
        
        /// <remarks/>
        OUT,
        
        /// <remarks/>
        STD,
        
        /// <remarks/>
        RIC,
        
        /// <remarks/>
        CLD,
        
        /// <remarks/>
        MCB,
        
        /// <remarks/>
        SIL,
        
        /// <remarks/>
        V25,
        
        /// <remarks/>
        DAK,
        
        /// <remarks/>
        CAL,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("311")]
        Item311,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("444")]
        Item444,
        
        /// <remarks/>
        CIT,
        
        /// <remarks/>
        M45,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("360")]
        Item360,
        
        /// <remarks/>
        E50,
        
        /// <remarks/>
        XJ4,
        
        /// <remarks/>
        FBD,
        
        /// <remarks/>
        FX3,
        
        /// <remarks/>
        VIL,
        
        /// <remarks/>
        SAM,
        
        /// <remarks/>
        CTY,
        
        /// <remarks/>
        VOL,
        
        /// <remarks/>
        HEL,
        
        /// <remarks/>
        TAC,
        
        /// <remarks/>
        CRS,
        
        /// <remarks/>
        AMB,
        
        /// <remarks/>
        SER,
        
        /// <remarks/>
        FLE,
        
        /// <remarks/>
        MX3,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("45")]
        Item45,
        
        /// <remarks/>
        CPE,
        
        /// <remarks/>
        GRM,
        
        /// <remarks/>
        DEM,
        
        /// <remarks/>
        WAY,
        
        /// <remarks/>
        DB9,
        
        /// <remarks/>
        FAR,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("128")]
        Item128,
        
        /// <remarks/>
        SQA,
        
        /// <remarks/>
        RIO,
        
        /// <remarks/>
        FIT,
        
        /// <remarks/>
        KOM,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("002")]
        Item002,
        
        /// <remarks/>
        VAN,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("912")]
        Item912,
        
        /// <remarks/>
        WRG,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("650")]
        Item650,
        
        /// <remarks/>
        DEF,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("24L")]
        Item24L,
        
        /// <remarks/>
        ABV,
        
        /// <remarks/>
        AV,
        
        /// <remarks/>
        QCK,
        
        /// <remarks/>
        ISA,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("944")]
        Item944,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("780")]
        Item780,
        
        /// <remarks/>
        BAR,
        
        /// <remarks/>
        ML3,
        
        /// <remarks/>
        CL3,
        
        /// <remarks/>
        LS6,
        
        /// <remarks/>
        CL5,
        
        /// <remarks/>
        S55,
        
        /// <remarks/>
        TIG,
        
        /// <remarks/>
        RX2,
        
        /// <remarks/>
        RA,
        
        /// <remarks/>
        ZOD,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("528")]
        Item528,
    }
}
