namespace EudrServiceV3Sd
{
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "8.0.0")]
    [System.ServiceModel.ServiceContractAttribute(Namespace="http://ec.europa.eu/tracesnt/certificate/eudr/simplified-declaration/v3", ConfigurationName="EudrServiceV3Sd.EUDRSimplifiedDeclarationPort")]
    public interface EUDRSimplifiedDeclarationPort
    {
        
        // CODEGEN: Generating message contract since the operation submitSd is neither RPC nor document wrapped.
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/simplified-declaration/v3/submitSd", ReplyAction="*")]
        [System.ServiceModel.FaultContractAttribute(typeof(EudrServiceV3Sd.BusinessRulesValidationExceptionType), Action="http://ec.europa.eu/tracesnt/certificate/eudr/simplified-declaration/v3/submitSd" +
            "", Name="BusinessRulesValidationException")]
        [System.ServiceModel.FaultContractAttribute(typeof(EudrServiceV3Sd.CertificatePermissionDeniedExceptionType), Action="http://ec.europa.eu/tracesnt/certificate/eudr/simplified-declaration/v3/submitSd" +
            "", Name="PermissionDeniedException")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(EudrServiceV3Sd.Error[]))]
        SubmitSdResponse submitSd(SubmitSdRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/simplified-declaration/v3/submitSd" +
            "", ReplyAction="*")]
        System.Threading.Tasks.Task<SubmitSdResponse> submitSdAsync(SubmitSdRequest request);
        
        // CODEGEN: Generating message contract since the operation updateSd is neither RPC nor document wrapped.
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/simplified-declaration/v3/updateSd", ReplyAction="*")]
        [System.ServiceModel.FaultContractAttribute(typeof(EudrServiceV3Sd.BusinessRulesValidationExceptionType), Action="http://ec.europa.eu/tracesnt/certificate/eudr/simplified-declaration/v3/updateSd" +
            "", Name="BusinessRulesValidationException")]
        [System.ServiceModel.FaultContractAttribute(typeof(EudrServiceV3Sd.CertificatePermissionDeniedExceptionType), Action="http://ec.europa.eu/tracesnt/certificate/eudr/simplified-declaration/v3/updateSd" +
            "", Name="PermissionDeniedException")]
        [System.ServiceModel.FaultContractAttribute(typeof(EudrServiceV3Sd.NotFoundFault), Action="http://ec.europa.eu/tracesnt/certificate/eudr/simplified-declaration/v3/updateSd" +
            "", Name="NotFoundException")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(EudrServiceV3Sd.Error[]))]
        UpdateSdResponse updateSd(UpdateSdRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/simplified-declaration/v3/updateSd" +
            "", ReplyAction="*")]
        System.Threading.Tasks.Task<UpdateSdResponse> updateSdAsync(UpdateSdRequest request);
        
        // CODEGEN: Generating message contract since the operation withdrawSd is neither RPC nor document wrapped.
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/simplified-declaration/v3/withdrawSd", ReplyAction="*")]
        [System.ServiceModel.FaultContractAttribute(typeof(EudrServiceV3Sd.BusinessRulesValidationExceptionType), Action="http://ec.europa.eu/tracesnt/certificate/eudr/simplified-declaration/v3/withdrawSd" +
            "", Name="BusinessRulesValidationException")]
        [System.ServiceModel.FaultContractAttribute(typeof(EudrServiceV3Sd.CertificatePermissionDeniedExceptionType), Action="http://ec.europa.eu/tracesnt/certificate/eudr/simplified-declaration/v3/withdrawSd" +
            "", Name="PermissionDeniedException")]
        [System.ServiceModel.FaultContractAttribute(typeof(EudrServiceV3Sd.NotFoundFault), Action="http://ec.europa.eu/tracesnt/certificate/eudr/simplified-declaration/v3/withdrawSd" +
            "", Name="NotFoundException")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(EudrServiceV3Sd.Error[]))]
        WithdrawSdResponse withdrawSd(WithdrawSdRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/simplified-declaration/v3/withdrawSd" +
            "", ReplyAction="*")]
        System.Threading.Tasks.Task<WithdrawSdResponse> withdrawSdAsync(WithdrawSdRequest request);
        
        // CODEGEN: Generating message contract since the operation getSd is neither RPC nor document wrapped.
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/due-diligence-statement/v3/getSd", ReplyAction="*")]
        [System.ServiceModel.FaultContractAttribute(typeof(EudrServiceV3Sd.NotFoundFault), Action="http://ec.europa.eu/tracesnt/certificate/eudr/due-diligence-statement/v3/getSd", Name="NotFoundException")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(EudrServiceV3Sd.Error[]))]
        getSdResponse getSd(getSdRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/due-diligence-statement/v3/getSd", ReplyAction="*")]
        System.Threading.Tasks.Task<getSdResponse> getSdAsync(getSdRequest request);
        
        // CODEGEN: Generating message contract since the operation getSdByInternalReference is neither RPC nor document wrapped.
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/due-diligence-statement/v3/getSdByInt" +
            "ernalReference", ReplyAction="*")]
        [System.ServiceModel.FaultContractAttribute(typeof(EudrServiceV3Sd.NotFoundFault), Action="http://ec.europa.eu/tracesnt/certificate/eudr/due-diligence-statement/v3/getSdByInt" +
            "ernalReference", Name="NotFoundException")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(EudrServiceV3Sd.Error[]))]
        getSdByInternalReferenceResponse getSdByInternalReference(getSdByInternalReferenceRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/due-diligence-statement/v3/getSdByInt" +
            "ernalReference", ReplyAction="*")]
        System.Threading.Tasks.Task<getSdByInternalReferenceResponse> getSdByInternalReferenceAsync(getSdByInternalReferenceRequest request);
        
        // CODEGEN: Generating message contract since the operation getSdByIdentifiers is neither RPC nor document wrapped.
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/due-diligence-statement/v3/getSdByIde" +
            "ntifiers", ReplyAction="*")]
        [System.ServiceModel.FaultContractAttribute(typeof(EudrServiceV3Sd.NotFoundFault), Action="http://ec.europa.eu/tracesnt/certificate/eudr/due-diligence-statement/v3/getSdByIde" +
            "ntifiers", Name="NotFoundException")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(EudrServiceV3Sd.Error[]))]
        getSdByIdentifiersResponse getSdByIdentifiers(getSdByIdentifiersRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/due-diligence-statement/v3/getSdByIde" +
            "ntifiers", ReplyAction="*")]
        System.Threading.Tasks.Task<getSdByIdentifiersResponse> getSdByIdentifiersAsync(getSdByIdentifiersRequest request);
    }
    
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
