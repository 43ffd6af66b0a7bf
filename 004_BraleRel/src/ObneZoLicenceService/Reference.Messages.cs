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

        public LizenzKeyAnfordernResponse LizenzKeyAnfordern(LizenzKeyAnfordernRequest request) { throw Refused(); }
        public ModulKeysAnfordernResponse ModulKeysAnfordern(ModulKeysAnfordernRequest request) { throw Refused(); }
        public Log_WFS_FlaecheResponse Log_WFS_Flaeche(Log_WFS_FlaecheRequest request) { throw Refused(); }
        public Log_AppInformationResponse Log_AppInformation(Log_AppInformationRequest request) { throw Refused(); }
        public GetDataResponse GetData(GetDataRequest request) { throw Refused(); }

        // The licence server is not to be had: every call is refused as by a host that takes no
        // connection, so no key or module key is ever handed out and the licence check stays in force.
        private System.ServiceModel.EndpointNotFoundException Refused() {
            return new System.ServiceModel.EndpointNotFoundException("The licence server refused the connection: " + this.Endpoint.Address);
        }

        public enum EndpointConfiguration {
            BasicHttpBinding_IService,
            BasicHttpBinding_IService2,
        }
    }
}
