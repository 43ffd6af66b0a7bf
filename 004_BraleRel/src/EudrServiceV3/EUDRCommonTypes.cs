namespace EudrServiceV3
{
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "8.0.0")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://ec.europa.eu/tracesnt/certificate/eudr/common/v3")]
    public enum ActivityType
    {
        
        DOMESTIC,
        
        IMPORT,
        
        EXPORT,
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "8.0.0")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://ec.europa.eu/tracesnt/certificate/eudr/common/v3")]
    public enum EudrStatusType
    {
        
        SUBMITTED,
        
        AVAILABLE,
        
        REJECTED,
        
        WITHDRAWN,
        
        ARCHIVED,
        
        SUSPENDED,
        
        UPDATED,
        
        GROUPED,
        
        OBSOLETE,
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "8.0.0")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://ec.europa.eu/tracesnt/certificate/eudr/common/v3")]
    public enum EuropeanCountryType
    {
        
        AT,
        
        BE,
        
        BG,
        
        CY,
        
        CZ,
        
        DE,
        
        DK,
        
        EE,
        
        ES,
        
        FI,
        
        FR,
        
        GR,
        
        HR,
        
        HU,
        
        IE,
        
        IT,
        
        LT,
        
        LU,
        
        LV,
        
        MT,
        
        NL,
        
        PL,
        
        PT,
        
        RO,
        
        SE,
        
        SI,
        
        SK,
        
        XI,
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "8.0.0")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://ec.europa.eu/tracesnt/certificate/eudr/common/v3")]
    public enum IdentifierTypeType
    {
        
        eori,
        
        vat,
        
        gln,
        
        tin,
        
        cbr,
        
        cin,
        
        duns,
        
        comp_num,
        
        comp_reg,
        
        oni,
    }
}
