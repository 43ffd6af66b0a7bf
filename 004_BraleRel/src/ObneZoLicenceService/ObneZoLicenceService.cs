namespace ObneZoLicenceService {

    [System.Diagnostics.DebuggerStepThrough()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "2.2.0-preview1.23462.5")]
    [System.Runtime.Serialization.DataContractAttribute(Name="LogInformation", Namespace="http://schemas.datacontract.org/2004/07/")]
    public class LogInformation {
        
        private string AppLicenceKeyField;
        
        private string AppNameField;
        
        private string AppVersionField;
        
        private string PcDomainField;
        
        private string PcIPField;
        
        private string PcNameField;
        
        private string PcOsVersionField;
        
        private string SQLDbNameField;
        
        private string SQLDbServerField;
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string AppLicenceKey {
            get {
                return this.AppLicenceKeyField;
            }
            set {
                this.AppLicenceKeyField = value;
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string AppName {
            get {
                return this.AppNameField;
            }
            set {
                this.AppNameField = value;
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string AppVersion {
            get {
                return this.AppVersionField;
            }
            set {
                this.AppVersionField = value;
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string PcDomain {
            get {
                return this.PcDomainField;
            }
            set {
                this.PcDomainField = value;
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string PcIP {
            get {
                return this.PcIPField;
            }
            set {
                this.PcIPField = value;
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string PcName {
            get {
                return this.PcNameField;
            }
            set {
                this.PcNameField = value;
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string PcOsVersion {
            get {
                return this.PcOsVersionField;
            }
            set {
                this.PcOsVersionField = value;
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string SQLDbName {
            get {
                return this.SQLDbNameField;
            }
            set {
                this.SQLDbNameField = value;
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string SQLDbServer {
            get {
                return this.SQLDbServerField;
            }
            set {
                this.SQLDbServerField = value;
            }
        }
    }
    
    [System.Diagnostics.DebuggerStepThrough()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "2.2.0-preview1.23462.5")]
    [System.Runtime.Serialization.DataContractAttribute(Name="CompositeType", Namespace="http://schemas.datacontract.org/2004/07/")]
    public class CompositeType {
        
        private bool BoolValueField;
        
        private string StringValueField;
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public bool BoolValue {
            get {
                return this.BoolValueField;
            }
            set {
                this.BoolValueField = value;
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string StringValue {
            get {
                return this.StringValueField;
            }
            set {
                this.StringValueField = value;
            }
        }
    }
    
    [System.Diagnostics.DebuggerStepThrough()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "2.2.0-preview1.23462.5")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="LizenzKeyAnfordern", WrapperNamespace="http://tempuri.org/", IsWrapped=true)]
    public class LizenzKeyAnfordernRequest {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://tempuri.org/", Order=0)]
        public string x_user;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://tempuri.org/", Order=1)]
        public string x_pwd;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://tempuri.org/", Order=2)]
        public string x_localData;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://tempuri.org/", Order=3)]
        public string x_status;
        
        public LizenzKeyAnfordernRequest() {
        }
        
        public LizenzKeyAnfordernRequest(string x_user, string x_pwd, string x_localData, string x_status) {
            this.x_user = x_user;
            this.x_pwd = x_pwd;
            this.x_localData = x_localData;
            this.x_status = x_status;
        }
    }
    
    [System.Diagnostics.DebuggerStepThrough()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "2.2.0-preview1.23462.5")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="LizenzKeyAnfordernResponse", WrapperNamespace="http://tempuri.org/", IsWrapped=true)]
    public class LizenzKeyAnfordernResponse {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://tempuri.org/", Order=0)]
        public string LizenzKeyAnfordernResult;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://tempuri.org/", Order=1)]
        public string x_status;
        
        public LizenzKeyAnfordernResponse() {
        }
        
        public LizenzKeyAnfordernResponse(string LizenzKeyAnfordernResult, string x_status) {
            this.LizenzKeyAnfordernResult = LizenzKeyAnfordernResult;
            this.x_status = x_status;
        }
    }
    
    [System.Diagnostics.DebuggerStepThrough()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "2.2.0-preview1.23462.5")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="ModulKeysAnfordern", WrapperNamespace="http://tempuri.org/", IsWrapped=true)]
    public class ModulKeysAnfordernRequest {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://tempuri.org/", Order=0)]
        public string x_user;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://tempuri.org/", Order=1)]
        public string x_pwd;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://tempuri.org/", Order=2)]
        public string x_localData;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://tempuri.org/", Order=3)]
        public string x_status;
        
        public ModulKeysAnfordernRequest() {
        }
        
        public ModulKeysAnfordernRequest(string x_user, string x_pwd, string x_localData, string x_status) {
            this.x_user = x_user;
            this.x_pwd = x_pwd;
            this.x_localData = x_localData;
            this.x_status = x_status;
        }
    }
    
    [System.Diagnostics.DebuggerStepThrough()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "2.2.0-preview1.23462.5")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="ModulKeysAnfordernResponse", WrapperNamespace="http://tempuri.org/", IsWrapped=true)]
    public class ModulKeysAnfordernResponse {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://tempuri.org/", Order=0)]
        public string ModulKeysAnfordernResult;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://tempuri.org/", Order=1)]
        public string x_status;
        
        public ModulKeysAnfordernResponse() {
        }
        
        public ModulKeysAnfordernResponse(string ModulKeysAnfordernResult, string x_status) {
            this.ModulKeysAnfordernResult = ModulKeysAnfordernResult;
            this.x_status = x_status;
        }
    }
    
    [System.Diagnostics.DebuggerStepThrough()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "2.2.0-preview1.23462.5")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="Log_WFS_Flaeche", WrapperNamespace="http://tempuri.org/", IsWrapped=true)]
    public class Log_WFS_FlaecheRequest {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://tempuri.org/", Order=0)]
        public string x_localData;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://tempuri.org/", Order=1)]
        public string x_status;
        
        public Log_WFS_FlaecheRequest() {
        }
        
        public Log_WFS_FlaecheRequest(string x_localData, string x_status) {
            this.x_localData = x_localData;
            this.x_status = x_status;
        }
    }
    
    [System.Diagnostics.DebuggerStepThrough()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "2.2.0-preview1.23462.5")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="Log_WFS_FlaecheResponse", WrapperNamespace="http://tempuri.org/", IsWrapped=true)]
    public class Log_WFS_FlaecheResponse {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://tempuri.org/", Order=0)]
        public string Log_WFS_FlaecheResult;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://tempuri.org/", Order=1)]
        public string x_status;
        
        public Log_WFS_FlaecheResponse() {
        }
        
        public Log_WFS_FlaecheResponse(string Log_WFS_FlaecheResult, string x_status) {
            this.Log_WFS_FlaecheResult = Log_WFS_FlaecheResult;
            this.x_status = x_status;
        }
    }
    
    [System.Diagnostics.DebuggerStepThrough()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "2.2.0-preview1.23462.5")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="Log_AppInformation", WrapperNamespace="http://tempuri.org/", IsWrapped=true)]
    public class Log_AppInformationRequest {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://tempuri.org/", Order=0)]
        public ObneZoLicenceService.LogInformation info;
        
        public Log_AppInformationRequest() {
        }
        
        public Log_AppInformationRequest(ObneZoLicenceService.LogInformation info) {
            this.info = info;
        }
    }
    
    [System.Diagnostics.DebuggerStepThrough()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "2.2.0-preview1.23462.5")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="Log_AppInformationResponse", WrapperNamespace="http://tempuri.org/", IsWrapped=true)]
    public class Log_AppInformationResponse {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://tempuri.org/", Order=0)]
        public string Log_AppInformationResult;
        
        public Log_AppInformationResponse() {
        }
        
        public Log_AppInformationResponse(string Log_AppInformationResult) {
            this.Log_AppInformationResult = Log_AppInformationResult;
        }
    }
    
    [System.Diagnostics.DebuggerStepThrough()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "2.2.0-preview1.23462.5")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="CheckProjectVersion", WrapperNamespace="http://tempuri.org/", IsWrapped=true)]
    public class CheckProjectVersionRequest {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://tempuri.org/", Order=0)]
        public string Application;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://tempuri.org/", Order=1)]
        public string Version;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://tempuri.org/", Order=2)]
        public string NewVersion;
        
        public CheckProjectVersionRequest() {
        }
        
        public CheckProjectVersionRequest(string Application, string Version, string NewVersion) {
            this.Application = Application;
            this.Version = Version;
            this.NewVersion = NewVersion;
        }
    }
    
    [System.Diagnostics.DebuggerStepThrough()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "2.2.0-preview1.23462.5")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="CheckProjectVersionResponse", WrapperNamespace="http://tempuri.org/", IsWrapped=true)]
    public class CheckProjectVersionResponse {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://tempuri.org/", Order=0)]
        public string CheckProjectVersionResult;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://tempuri.org/", Order=1)]
        public string NewVersion;
        
        public CheckProjectVersionResponse() {
        }
        
        public CheckProjectVersionResponse(string CheckProjectVersionResult, string NewVersion) {
            this.CheckProjectVersionResult = CheckProjectVersionResult;
            this.NewVersion = NewVersion;
        }
    }
    
    [System.Diagnostics.DebuggerStepThrough()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "2.2.0-preview1.23462.5")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="ProjectUpgrade", WrapperNamespace="http://tempuri.org/", IsWrapped=true)]
    public class ProjectUpgradeRequest {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://tempuri.org/", Order=0)]
        public string Application;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://tempuri.org/", Order=1)]
        public string UpgVersion;
        
        public ProjectUpgradeRequest() {
        }
        
        public ProjectUpgradeRequest(string Application, string UpgVersion) {
            this.Application = Application;
            this.UpgVersion = UpgVersion;
        }
    }
    
    [System.Diagnostics.DebuggerStepThrough()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "2.2.0-preview1.23462.5")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="ProjectUpgradeResponse", WrapperNamespace="http://tempuri.org/", IsWrapped=true)]
    public class ProjectUpgradeResponse {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://tempuri.org/", Order=0)]
        public byte[] ProjectUpgradeResult;
        
        public ProjectUpgradeResponse() {
        }
        
        public ProjectUpgradeResponse(byte[] ProjectUpgradeResult) {
            this.ProjectUpgradeResult = ProjectUpgradeResult;
        }
    }
    
    [System.Diagnostics.DebuggerStepThrough()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "2.2.0-preview1.23462.5")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetDataResponse", WrapperNamespace="http://tempuri.org/", IsWrapped=true)]
    public class GetDataResponse {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://tempuri.org/", Order=0)]
        public string GetDataResult;
        
        public GetDataResponse() {
        }
        
        public GetDataResponse(string GetDataResult) {
            this.GetDataResult = GetDataResult;
        }
    }
}
