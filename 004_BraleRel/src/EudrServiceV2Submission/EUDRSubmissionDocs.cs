namespace EudrServiceV2Submission
{
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "2.2.0-preview1.23462.5")]
    [System.ServiceModel.ServiceContractAttribute(Namespace="http://ec.europa.eu/tracesnt/certificate/eudr/submission/v2", ConfigurationName="EudrServiceV2Submission.EUDRSubmissionPort")]
    public interface EUDRSubmissionPort
    {
        
        // CODEGEN: Generating message contract since the operation submitDds is neither RPC nor document wrapped.
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/submission/v2/submitDds", ReplyAction="*")]
        [System.ServiceModel.FaultContractAttribute(typeof(EudrServiceV2Submission.BusinessRulesValidationExceptionType), Action="http://ec.europa.eu/tracesnt/certificate/eudr/submission/v2/submitDds", Name="BusinessRulesValidationException")]
        [System.ServiceModel.FaultContractAttribute(typeof(EudrServiceV2Submission.CertificatePermissionDeniedExceptionType), Action="http://ec.europa.eu/tracesnt/certificate/eudr/submission/v2/submitDds", Name="DdsPermissionDeniedException")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(EudrServiceV2Submission.Error[]))]
        SubmitStatementResponse submitDds(SubmitStatementRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/submission/v2/submitDds", ReplyAction="*")]
        System.Threading.Tasks.Task<SubmitStatementResponse> submitDdsAsync(SubmitStatementRequest request);
        
        // CODEGEN: Generating message contract since the operation amendDds is neither RPC nor document wrapped.
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/submission/v2/amendDds", ReplyAction="*")]
        [System.ServiceModel.FaultContractAttribute(typeof(EudrServiceV2Submission.BusinessRulesValidationExceptionType), Action="http://ec.europa.eu/tracesnt/certificate/eudr/submission/v2/amendDds", Name="BusinessRulesValidationException")]
        [System.ServiceModel.FaultContractAttribute(typeof(EudrServiceV2Submission.CertificatePermissionDeniedExceptionType), Action="http://ec.europa.eu/tracesnt/certificate/eudr/submission/v2/amendDds", Name="DdsPermissionDeniedException")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(EudrServiceV2Submission.Error[]))]
        AmendStatementResponse amendDds(AmendStatementRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/submission/v2/amendDds", ReplyAction="*")]
        System.Threading.Tasks.Task<AmendStatementResponse> amendDdsAsync(AmendStatementRequest request);
        
        // CODEGEN: Generating message contract since the operation retractDds is neither RPC nor document wrapped.
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/submission/retractDds", ReplyAction="*")]
        [System.ServiceModel.FaultContractAttribute(typeof(EudrServiceV2Submission.BusinessRulesValidationExceptionType), Action="http://ec.europa.eu/tracesnt/certificate/eudr/submission/retractDds", Name="BusinessRulesValidationException")]
        [System.ServiceModel.FaultContractAttribute(typeof(EudrServiceV2Submission.CertificatePermissionDeniedExceptionType), Action="http://ec.europa.eu/tracesnt/certificate/eudr/submission/retractDds", Name="DdsPermissionDeniedException")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(EudrServiceV2Submission.Error[]))]
        RetractStatementResponse retractDds(RetractStatementRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/submission/retractDds", ReplyAction="*")]
        System.Threading.Tasks.Task<RetractStatementResponse> retractDdsAsync(RetractStatementRequest request);
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "2.2.0-preview1.23462.5")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://ec.europa.eu/tracesnt/certificate/eudr/model/v2")]
    public enum ActivityType
    {
        DOMESTIC,
        
        TRADE,
        
        IMPORT,
        
        EXPORT,
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "2.2.0-preview1.23462.5")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://ec.europa.eu/tracesnt/certificate/eudr/model/v2")]
    public enum CountryType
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
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "2.2.0-preview1.23462.5")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://ec.europa.eu/tracesnt/certificate/eudr/model/v2")]
    public enum IdentifierTypeType
    {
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
    public enum OperatorActivityType
    {
        OPERATOR,
        
        TRADER,
        
        REPRESENTATIVE_OPERATOR,
        
        REPRESENTATIVE_TRADER,
    }
}
