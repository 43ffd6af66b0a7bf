#pragma warning disable 1591

namespace ObneZoLicenceService {
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "2.2.0-preview1.23462.5")]
    [System.ServiceModel.ServiceContractAttribute(ConfigurationName="ObneZoLicenceService.IService")]
    public interface IService {
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/LizenzKeyAnfordern", ReplyAction="http://tempuri.org/IService/LizenzKeyAnfordernResponse")]
        LizenzKeyAnfordernResponse LizenzKeyAnfordern(LizenzKeyAnfordernRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/LizenzKeyAnfordern", ReplyAction="http://tempuri.org/IService/LizenzKeyAnfordernResponse")]
        System.Threading.Tasks.Task<LizenzKeyAnfordernResponse> LizenzKeyAnfordernAsync(LizenzKeyAnfordernRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/ModulKeysAnfordern", ReplyAction="http://tempuri.org/IService/ModulKeysAnfordernResponse")]
        ModulKeysAnfordernResponse ModulKeysAnfordern(ModulKeysAnfordernRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/ModulKeysAnfordern", ReplyAction="http://tempuri.org/IService/ModulKeysAnfordernResponse")]
        System.Threading.Tasks.Task<ModulKeysAnfordernResponse> ModulKeysAnfordernAsync(ModulKeysAnfordernRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/Log_WFS_Flaeche", ReplyAction="http://tempuri.org/IService/Log_WFS_FlaecheResponse")]
        Log_WFS_FlaecheResponse Log_WFS_Flaeche(Log_WFS_FlaecheRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/Log_WFS_Flaeche", ReplyAction="http://tempuri.org/IService/Log_WFS_FlaecheResponse")]
        System.Threading.Tasks.Task<Log_WFS_FlaecheResponse> Log_WFS_FlaecheAsync(Log_WFS_FlaecheRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/Log_AppInformation", ReplyAction="http://tempuri.org/IService/Log_AppInformationResponse")]
        Log_AppInformationResponse Log_AppInformation(Log_AppInformationRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/Log_AppInformation", ReplyAction="http://tempuri.org/IService/Log_AppInformationResponse")]
        System.Threading.Tasks.Task<Log_AppInformationResponse> Log_AppInformationAsync(Log_AppInformationRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/CheckProjectVersion", ReplyAction="http://tempuri.org/IService/CheckProjectVersionResponse")]
        CheckProjectVersionResponse CheckProjectVersion(CheckProjectVersionRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/CheckProjectVersion", ReplyAction="http://tempuri.org/IService/CheckProjectVersionResponse")]
        System.Threading.Tasks.Task<CheckProjectVersionResponse> CheckProjectVersionAsync(CheckProjectVersionRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/ProjectUpgrade", ReplyAction="http://tempuri.org/IService/ProjectUpgradeResponse")]
        ProjectUpgradeResponse ProjectUpgrade(ProjectUpgradeRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/ProjectUpgrade", ReplyAction="http://tempuri.org/IService/ProjectUpgradeResponse")]
        System.Threading.Tasks.Task<ProjectUpgradeResponse> ProjectUpgradeAsync(ProjectUpgradeRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/GetData", ReplyAction="http://tempuri.org/IService/GetDataResponse")]
        GetDataResponse GetData(GetDataRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/GetData", ReplyAction="http://tempuri.org/IService/GetDataResponse")]
        System.Threading.Tasks.Task<GetDataResponse> GetDataAsync(GetDataRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/GetDataUsingDataContract", ReplyAction="http://tempuri.org/IService/GetDataUsingDataContractResponse")]
        GetDataUsingDataContractResponse GetDataUsingDataContract(GetDataUsingDataContractRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/GetDataUsingDataContract", ReplyAction="http://tempuri.org/IService/GetDataUsingDataContractResponse")]
        System.Threading.Tasks.Task<GetDataUsingDataContractResponse> GetDataUsingDataContractAsync(GetDataUsingDataContractRequest request);
    }
}
