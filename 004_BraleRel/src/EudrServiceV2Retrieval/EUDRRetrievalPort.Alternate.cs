namespace EudrServiceV2Retrieval {
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "2.2.0-preview1.23462.5")]
    [System.ServiceModel.ServiceContractAttribute(Namespace="http://ec.europa.eu/tracesnt/certificate/eudr/retrieval/v2", ConfigurationName="EudrServiceV2Retrieval.EUDRRetrievalPort")]
    public interface EUDRRetrievalPort {
        
        // CODEGEN: Generating message contract since the request name is not an exact match.
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/retrieval/getDdsInfo", ReplyAction="*"), 
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true), 
         System.ServiceModel.ServiceKnownTypeAttribute(typeof(Error[]))]
        EudrServiceV2Retrieval.GetStatementInfoResponse getDdsInfo(EudrServiceV2Retrieval.GetStatementInfoRequest request);
        
        // CODEGEN: Generating message contract since the request name is not an exact match.
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/retrieval/getDdsInfo", ReplyAction="*")]
        System.Threading.Tasks.Task<EudrServiceV2Retrieval.GetStatementInfoResponse> getDdsInfoAsync(EudrServiceV2Retrieval.GetStatementInfoRequest request);
        
        // CODEGEN: Generating message contract since the request name is not an exact match.
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/retrieval/getDdsInfoByInternalRefere" +
            "nceNumber", ReplyAction="*"), 
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true), 
         System.ServiceModel.ServiceKnownTypeAttribute(typeof(Error[]))]
        EudrServiceV2Retrieval.GetDdsInfoByInternalReferenceNumberResponse getDdsInfoByInternalReferenceNumber(EudrServiceV2Retrieval.GetDdsInfoByInternalReferenceNumberRequest request);
        
        // CODEGEN: Generating message contract since the request name is not an exact match.
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/retrieval/getDdsInfoByInternalRefere" +
            "nceNumber", ReplyAction="*")]
        System.Threading.Tasks.Task<EudrServiceV2Retrieval.GetDdsInfoByInternalReferenceNumberResponse> getDdsInfoByInternalReferenceNumberAsync(EudrServiceV2Retrieval.GetDdsInfoByInternalReferenceNumberRequest request);
        
        // CODEGEN: Generating message contract since the request name is not an exact match.
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/retrieval/getStatementByIdentifiers", ReplyAction="*")]
        [System.ServiceModel.FaultContractAttribute(typeof(EudrServiceV2Retrieval.BusinessRulesValidationExceptionType), Action="http://ec.europa.eu/tracesnt/certificate/eudr/retrieval/getStatementByIdentifiers", Name="BusinessRulesValidationException")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(Error[]))]
        EudrServiceV2Retrieval.GetStatementByIdentifiersResponse1 getStatementByIdentifiers(EudrServiceV2Retrieval.GetStatementByIdentifiersRequest1 request);
        
        // CODEGEN: Generating message contract since the request name is not an exact match.
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/retrieval/getStatementByIdentifiers", ReplyAction="*")]
        System.Threading.Tasks.Task<EudrServiceV2Retrieval.GetStatementByIdentifiersResponse1> getStatementByIdentifiersAsync(EudrServiceV2Retrieval.GetStatementByIdentifiersRequest1 request);
        
        // CODEGEN: Generating message contract since the request name is not an exact match.
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/retrieval/getReferencedDds", ReplyAction="*")]
        [System.ServiceModel.FaultContractAttribute(typeof(EudrServiceV2Retrieval.BusinessRulesValidationExceptionType), Action="http://ec.europa.eu/tracesnt/certificate/eudr/retrieval/getReferencedDds", Name="BusinessRulesValidationException")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(Error[]))]
        EudrServiceV2Retrieval.GetReferencedDdsResponse1 getReferencedDds(EudrServiceV2Retrieval.GetReferencedDdsRequest1 request);
        
        // CODEGEN: Generating message contract since the request name is not an exact match.
        [System.ServiceModel.OperationContractAttribute(Action="http://ec.europa.eu/tracesnt/certificate/eudr/retrieval/getReferencedDds", ReplyAction="*")]
        System.Threading.Tasks.Task<EudrServiceV2Retrieval.GetReferencedDdsResponse1> getReferencedDdsAsync(EudrServiceV2Retrieval.GetReferencedDdsRequest1 request);
    }
}
