// Written for the build: the svcutil output of these message contracts and of the client is not in
// the repo. Only the members the callers (017 F_A_Internet, C_WebService) use.
namespace ObneZoLicenceService {

    [System.ServiceModel.MessageContractAttribute(WrapperName = "GetData", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public class GetDataRequest {
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 0)] public int value;
        public GetDataRequest() { }
        public GetDataRequest(int value) { this.value = value; }
    }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "GetDataUsingDataContract", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public class GetDataUsingDataContractRequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "GetDataUsingDataContractResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public class GetDataUsingDataContractResponse { }

    public class ServiceClient : System.ServiceModel.ClientBase<ObneZoLicenceService.IService> {

        public ServiceClient(System.ServiceModel.Channels.Binding binding, System.ServiceModel.EndpointAddress remoteAddress) :
                base(binding, remoteAddress) {
        }

        public ServiceClient(EndpointConfiguration endpointConfiguration, System.ServiceModel.EndpointAddress remoteAddress) :
                base(new System.ServiceModel.BasicHttpBinding() { MaxBufferSize = int.MaxValue, MaxReceivedMessageSize = int.MaxValue, ReaderQuotas = System.Xml.XmlDictionaryReaderQuotas.Max, AllowCookies = true }, remoteAddress) {
            this.Endpoint.Name = endpointConfiguration.ToString();
        }

        public LizenzKeyAnfordernResponse LizenzKeyAnfordern(LizenzKeyAnfordernRequest request) { return base.Channel.LizenzKeyAnfordern(request); }
        public ModulKeysAnfordernResponse ModulKeysAnfordern(ModulKeysAnfordernRequest request) { return base.Channel.ModulKeysAnfordern(request); }
        public Log_WFS_FlaecheResponse Log_WFS_Flaeche(Log_WFS_FlaecheRequest request) { return base.Channel.Log_WFS_Flaeche(request); }
        public Log_AppInformationResponse Log_AppInformation(Log_AppInformationRequest request) { return base.Channel.Log_AppInformation(request); }
        public GetDataResponse GetData(GetDataRequest request) { return base.Channel.GetData(request); }

        public enum EndpointConfiguration {
            BasicHttpBinding_IService,
            BasicHttpBinding_IService2,
        }
    }
}
