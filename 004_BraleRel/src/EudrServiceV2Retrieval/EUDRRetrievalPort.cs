namespace EudrServiceV2Retrieval
{
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "2.2.0-preview1.23462.5")]
    [System.ServiceModel.ServiceContractAttribute(Namespace="http://ec.europa.eu/tracesnt/certificate/eudr/retrieval/v2", ConfigurationName="EudrServiceV2Retrieval.EUDRRetrievalPort")]
    public interface EUDRRetrievalPort
    {
        
        // CODEGEN: Generating message contract since the operation getDdsInfo is neither RPC nor document wrapped.
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/retrieval/getDdsInfo", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(EudrServiceV2Retrieval.Error[]))]
        GetStatementInfoResponse getDdsInfo(GetStatementInfoRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/retrieval/getDdsInfo", ReplyAction="*")]
        System.Threading.Tasks.Task<GetStatementInfoResponse> getDdsInfoAsync(GetStatementInfoRequest request);
        
        // CODEGEN: Generating message contract since the operation getDdsInfoByInternalReferenceNumber is neither RPC nor document wrapped.
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/retrieval/getDdsInfoByInternalReferenceNumber", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(EudrServiceV2Retrieval.Error[]))]
        GetDdsInfoByInternalReferenceNumberResponse getDdsInfoByInternalReferenceNumber(GetDdsInfoByInternalReferenceNumberRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/retrieval/getDdsInfoByInternalReferenceN" +
            "umber", ReplyAction="*")]
        System.Threading.Tasks.Task<GetDdsInfoByInternalReferenceNumberResponse> getDdsInfoByInternalReferenceNumberAsync(GetDdsInfoByInternalReferenceNumberRequest request);
        
        // CODEGEN: Generating message contract since the operation getStatementByIdentifiers is neither RPC nor document wrapped.
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/retrieval/getStatementByIdentifiers", ReplyAction="*")]
        [System.ServiceModel.FaultContractAttribute(typeof(EudrServiceV2Retrieval.BusinessRulesValidationExceptionType), Action="http://ec.europa.eu/tracesnt/certificate/eudr/retrieval/getStatementByIdentifiers", Name="BusinessRulesValidationException")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(EudrServiceV2Retrieval.Error[]))]
        GetStatementByIdentifiersResponse1 getStatementByIdentifiers(GetStatementByIdentifiersRequest1 request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/retrieval/getStatementByIdentifiers", ReplyAction="*")]
        System.Threading.Tasks.Task<GetStatementByIdentifiersResponse1> getStatementByIdentifiersAsync(GetStatementByIdentifiersRequest1 request);
        
        // CODEGEN: Generating message contract since the operation getReferencedDds is neither RPC nor document wrapped.
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/retrieval/getReferencedDds", ReplyAction="*")]
        [System.ServiceModel.FaultContractAttribute(typeof(EudrServiceV2Retrieval.BusinessRulesValidationExceptionType), Action="http://ec.europa.eu/tracesnt/certificate/eudr/retrieval/getReferencedDds", Name="BusinessRulesValidationException")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(EudrServiceV2Retrieval.Error[]))]
        GetReferencedDdsResponse1 getReferencedDds(GetReferencedDdsRequest1 request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/retrieval/getReferencedDds", ReplyAction="*")]
        System.Threading.Tasks.Task<GetReferencedDdsResponse1> getReferencedDdsAsync(GetReferencedDdsRequest1 request);
    }
}
