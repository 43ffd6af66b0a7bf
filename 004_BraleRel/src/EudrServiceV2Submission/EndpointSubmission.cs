namespace EudrServiceV2Submission {
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "2.2.0-preview1.23462.5")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://ec.europa.eu/tracesnt/certificate/eudr/model/v2")]
    public enum ActivityType {
        
        DOMESTIC,
        
        TRADE,
        
        IMPORT,
        
        EXPORT,
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "2.2.0-preview1.23462.5")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://ec.europa.eu/tracesnt/certificate/eudr/model/v2")]
    public enum CountryType {
        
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
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "2.2.0-preview1.23462.5")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://ec.europa.eu/tracesnt/certificate/eudr/model/v2")]
    public enum IdentifierTypeType {
        
        eori,
        
        vat,
        
        cin,
        
        duns,
        
        comp_reg,
        
        comp_num,
        
        cbr,
        
        ship_man_comp_imo,
        
        ship_reg_owner_imo,
        
        remos,
        
        gln,
        
        tin,
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "2.2.0-preview1.23462.5")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://ec.europa.eu/tracesnt/certificate/eudr/model/v2")]
    public enum OperatorActivityType {
        
        OPERATOR,
        
        TRADER,
        
        REPRESENTATIVE_OPERATOR,
        
        REPRESENTATIVE_TRADER,
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "2.2.0-preview1.23462.5")]
    [System.ServiceModel.ServiceContractAttribute(Namespace="http://ec.europa.eu/tracesnt/certificate/eudr/submission/v2", ConfigurationName="EudrServiceV2Submission.EUDRSubmissionPort")]
    public interface EUDRSubmissionPort {
        
        // CODEGEN: Generating message contract since the request name is not an exact match.
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/submission/v2/submitDds", ReplyAction="*")]
        [System.ServiceModel.FaultContractAttribute(typeof(BusinessRulesValidationExceptionType), Action="http://ec.europa.eu/tracesnt/certificate/eudr/submission/v2/submitDds", Name="BusinessRulesValidationException")]
        [System.ServiceModel.FaultContractAttribute(typeof(CertificatePermissionDeniedExceptionType), Action="http://ec.europa.eu/tracesnt/certificate/eudr/submission/v2/submitDds", Name="DdsPermissionDeniedException")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(Error[]))]
        EudrServiceV2Submission.SubmitStatementResponse submitDds(EudrServiceV2Submission.SubmitStatementRequest request);
        
        // CODEGEN: Generating message contract since the request name is not an exact match.
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/submission/v2/submitDds", ReplyAction="*")]
        System.Threading.Tasks.Task<EudrServiceV2Submission.SubmitStatementResponse> submitDdsAsync(EudrServiceV2Submission.SubmitStatementRequest request);
        
        // CODEGEN: Generating message contract since the request name is not an exact match.
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/submission/v2/amendDds", ReplyAction="*")]
        [System.ServiceModel.FaultContractAttribute(typeof(BusinessRulesValidationExceptionType), Action="http://ec.europa.eu/tracesnt/certificate/eudr/submission/v2/amendDds", Name="BusinessRulesValidationException")]
        [System.ServiceModel.FaultContractAttribute(typeof(CertificatePermissionDeniedExceptionType), Action="http://ec.europa.eu/tracesnt/certificate/eudr/submission/v2/amendDds", Name="DdsPermissionDeniedException")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(Error[]))]
        EudrServiceV2Submission.AmendStatementResponse amendDds(EudrServiceV2Submission.AmendStatementRequest request);
        
        // CODEGEN: Generating message contract since the request name is not an exact match.
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/submission/v2/amendDds", ReplyAction="*")]
        System.Threading.Tasks.Task<EudrServiceV2Submission.AmendStatementResponse> amendDdsAsync(EudrServiceV2Submission.AmendStatementRequest request);
        
        // CODEGEN: Generating message contract since the request name is not an exact match.
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/submission/retractDds", ReplyAction="*")]
        [System.ServiceModel.FaultContractAttribute(typeof(BusinessRulesValidationExceptionType), Action="http://ec.europa.eu/tracesnt/certificate/eudr/submission/retractDds", Name="BusinessRulesValidationException")]
        [System.ServiceModel.FaultContractAttribute(typeof(CertificatePermissionDeniedExceptionType), Action="http://ec.europa.eu/tracesnt/certificate/eudr/submission/retractDds", Name="DdsPermissionDeniedException")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(Error[]))]
        EudrServiceV2Submission.RetractStatementResponse retractDds(EudrServiceV2Submission.RetractStatementRequest request);
        
        // CODEGEN: Generating message contract since the request name is not an exact match.
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/submission/retractDds", ReplyAction="*")]
        System.Threading.Tasks.Task<EudrServiceV2Submission.RetractStatementResponse> retractDdsAsync(EudrServiceV2Submission.RetractStatementRequest request);
    }
}
