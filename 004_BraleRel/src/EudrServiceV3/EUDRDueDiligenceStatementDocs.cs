namespace EudrServiceV3
{
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "8.0.0")]
    [System.ServiceModel.ServiceContractAttribute(Namespace="http://ec.europa.eu/tracesnt/certificate/eudr/due-diligence-statement/v3", ConfigurationName="EudrServiceV3.EUDRDueDiligenceStatementPort")]
    public interface EUDRDueDiligenceStatementPort
    {
        
        // CODEGEN: Generating message contract since the operation submitDds is neither RPC nor document wrapped.
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/due-diligence-statement/v3/submitDds", ReplyAction="*")]
        [System.ServiceModel.FaultContractAttribute(typeof(EudrServiceV3.BusinessRulesValidationExceptionType), Action="http://ec.europa.eu/tracesnt/certificate/eudr/due-diligence-statement/v3/submitDds", Name="BusinessRulesValidationException")]
        [System.ServiceModel.FaultContractAttribute(typeof(EudrServiceV3.CertificatePermissionDeniedExceptionType), Action="http://ec.europa.eu/tracesnt/certificate/eudr/due-diligence-statement/v3/submitDds", Name="PermissionDeniedException")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(EudrServiceV3.Error[]))]
        SubmitDdsResponse submitDds(SubmitDdsRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/due-diligence-statement/v3/submitDds", ReplyAction="*")]
        System.Threading.Tasks.Task<SubmitDdsResponse> submitDdsAsync(SubmitDdsRequest request);
        
        // CODEGEN: Generating message contract since the operation amendDds is neither RPC nor document wrapped.
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/due-diligence-statement/v3/amendDds", ReplyAction="*")]
        [System.ServiceModel.FaultContractAttribute(typeof(EudrServiceV3.BusinessRulesValidationExceptionType), Action="http://ec.europa.eu/tracesnt/certificate/eudr/due-diligence-statement/v3/amendDds", Name="BusinessRulesValidationException")]
        [System.ServiceModel.FaultContractAttribute(typeof(EudrServiceV3.CertificatePermissionDeniedExceptionType), Action="http://ec.europa.eu/tracesnt/certificate/eudr/due-diligence-statement/v3/amendDds", Name="PermissionDeniedException")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(EudrServiceV3.Error[]))]
        AmendDdsResponse amendDds(AmendDdsRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/due-diligence-statement/v3/amendDds", ReplyAction="*")]
        System.Threading.Tasks.Task<AmendDdsResponse> amendDdsAsync(AmendDdsRequest request);
        
        // CODEGEN: Generating message contract since the operation withdrawDds is neither RPC nor document wrapped.
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/due-diligence-statement/v3/withdrawDds", ReplyAction="*")]
        [System.ServiceModel.FaultContractAttribute(typeof(EudrServiceV3.BusinessRulesValidationExceptionType), Action="http://ec.europa.eu/tracesnt/certificate/eudr/due-diligence-statement/v3/withdrawDds" +
            "", Name="BusinessRulesValidationException")]
        [System.ServiceModel.FaultContractAttribute(typeof(EudrServiceV3.CertificatePermissionDeniedExceptionType), Action="http://ec.europa.eu/tracesnt/certificate/eudr/due-diligence-statement/v3/withdrawDds" +
            "", Name="PermissionDeniedException")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(EudrServiceV3.Error[]))]
        WithdrawDdsResponse withdrawDds(WithdrawDdsRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/due-diligence-statement/v3/withdrawDds" +
            "", ReplyAction="*")]
        System.Threading.Tasks.Task<WithdrawDdsResponse> withdrawDdsAsync(WithdrawDdsRequest request);
        
        // CODEGEN: Generating message contract since the operation getDds is neither RPC nor document wrapped.
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/due-diligence-statement/v3/getDds", ReplyAction="*")]
        [System.ServiceModel.FaultContractAttribute(typeof(EudrServiceV3.NotFoundFault), Action="http://ec.europa.eu/tracesnt/certificate/eudr/due-diligence-statement/v3/getDds", Name="NotFoundException")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(EudrServiceV3.Error[]))]
        getDdsResponse getDds(getDdsRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/due-diligence-statement/v3/getDds", ReplyAction="*")]
        System.Threading.Tasks.Task<getDdsResponse> getDdsAsync(getDdsRequest request);
        
        // CODEGEN: Generating message contract since the operation getDdsByInternalReference is neither RPC nor document wrapped.
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/due-diligence-statement/v3/getDdsByInte" +
            "rnalReference", ReplyAction="*")]
        [System.ServiceModel.FaultContractAttribute(typeof(EudrServiceV3.NotFoundFault), Action="http://ec.europa.eu/tracesnt/certificate/eudr/due-diligence-statement/v3/getDdsByInte" +
            "rnalReference", Name="NotFoundException")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(EudrServiceV3.Error[]))]
        getDdsByInternalReferenceResponse getDdsByInternalReference(getDdsByInternalReferenceRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/due-diligence-statement/v3/getDdsByInte" +
            "rnalReference", ReplyAction="*")]
        System.Threading.Tasks.Task<getDdsByInternalReferenceResponse> getDdsByInternalReferenceAsync(getDdsByInternalReferenceRequest request);
        
        // CODEGEN: Generating message contract since the operation getDdsByIdentifiers is neither RPC nor document wrapped.
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/due-diligence-statement/v3/getDdsByIden" +
            "tifiers", ReplyAction="*")]
        [System.ServiceModel.FaultContractAttribute(typeof(EudrServiceV3.NotFoundFault), Action="http://ec.europa.eu/tracesnt/certificate/eudr/due-diligence-statement/v3/getDdsByIden" +
            "tifiers", Name="NotFoundException")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(EudrServiceV3.Error[]))]
        getDdsByIdentifiersResponse getDdsByIdentifiers(getDdsByIdentifiersRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/due-diligence-statement/v3/getDdsByIden" +
            "tifiers", ReplyAction="*")]
        System.Threading.Tasks.Task<getDdsByIdentifiersResponse> getDdsByIdentifiersAsync(getDdsByIdentifiersRequest request);
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "8.0.0")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://ec.europa.eu/tracesnt/body/v3", IncludeInSchema=false)]
    public enum ItemChoiceType
    {
        [System.Xml.Serialization.XmlEnumAttribute(":AuthorityActivityAccessIdentifier")]
        AuthorityActivityAccessIdentifier,
        
        [System.Xml.Serialization.XmlEnumAttribute(":OperatorAccessIdentifier")]
        OperatorAccessIdentifier,
        
        [System.Xml.Serialization.XmlEnumAttribute(":OrganicControlBodyAccessIdentifier")]
        OrganicControlBodyAccessIdentifier,
        
        [System.Xml.Serialization.XmlEnumAttribute(":OtherBodyAccessIdentifier")]
        OtherBodyAccessIdentifier,
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "8.0.0")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://ec.europa.eu/tracesnt/certificate/eudr/due-diligence-statement/v3")]
    public enum OperatorRoleType
    {
        OPERATOR,
        
        REPRESENTATIVE_OPERATOR,
    }
}
