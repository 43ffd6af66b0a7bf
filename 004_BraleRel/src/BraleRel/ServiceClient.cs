namespace BraleRel {

    [System.Diagnostics.DebuggerStepThrough()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "8.0.0")]
    public class ServiceClient : System.ServiceModel.ClientBase<BraleRel.IService>, BraleRel.IService {
        
        public ServiceClient() : 
                base(ServiceClient.GetDefaultBinding(), ServiceClient.GetDefaultEndpointAddress()) {
            this.Endpoint.Name = EndpointConfiguration.BasicHttpBinding_IService.ToString();
        }
        
        public ServiceClient(EndpointConfiguration endpointConfiguration) : 
                base(ServiceClient.GetBindingForEndpoint(endpointConfiguration), ServiceClient.GetEndpointAddress(endpointConfiguration)) {
            this.Endpoint.Name = endpointConfiguration.ToString();
        }
        
        public ServiceClient(EndpointConfiguration endpointConfiguration, string remoteAddress) : 
                base(ServiceClient.GetBindingForEndpoint(endpointConfiguration), new System.ServiceModel.EndpointAddress(remoteAddress)) {
            this.Endpoint.Name = endpointConfiguration.ToString();
        }
        
        public ServiceClient(EndpointConfiguration endpointConfiguration, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(ServiceClient.GetBindingForEndpoint(endpointConfiguration), remoteAddress) {
            this.Endpoint.Name = endpointConfiguration.ToString();
        }
        
        public ServiceClient(System.ServiceModel.Channels.Binding binding, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(binding, remoteAddress) {
        }
        
        public BraleRel.CheckServiceResponse CheckService(BraleRel.CheckServiceRequest request) {
            return base.Channel.CheckService(request);
        }
        
        public System.Threading.Tasks.Task<BraleRel.CheckServiceResponse> CheckServiceAsync(BraleRel.CheckServiceRequest request) {
            return base.Channel.CheckServiceAsync(request);
        }
        
        public BraleRel.GpxUploadDataResponse GpxUploadData(BraleRel.GpxUploadDataRequest request) {
            return base.Channel.GpxUploadData(request);
        }
        
        public System.Threading.Tasks.Task<BraleRel.GpxUploadDataResponse> GpxUploadDataAsync(BraleRel.GpxUploadDataRequest request) {
            return base.Channel.GpxUploadDataAsync(request);
        }
        
        public BraleRel.getVertragResponse getVertrag(BraleRel.getVertragRequest request) {
            return base.Channel.getVertrag(request);
        }
        
        public System.Threading.Tasks.Task<BraleRel.getVertragResponse> getVertragAsync(BraleRel.getVertragRequest request) {
            return base.Channel.getVertragAsync(request);
        }
        
        public BraleRel.postVertragResponse postVertrag(BraleRel.postVertragRequest request) {
            return base.Channel.postVertrag(request);
        }
        
        public System.Threading.Tasks.Task<BraleRel.postVertragResponse> postVertragAsync(BraleRel.postVertragRequest request) {
            return base.Channel.postVertragAsync(request);
        }
        
        public BraleRel.getTransportAuftragResponse getTransportAuftrag(BraleRel.getTransportAuftragRequest request) {
            return base.Channel.getTransportAuftrag(request);
        }
        
        public System.Threading.Tasks.Task<BraleRel.getTransportAuftragResponse> getTransportAuftragAsync(BraleRel.getTransportAuftragRequest request) {
            return base.Channel.getTransportAuftragAsync(request);
        }
        
        public BraleRel.getTransportAuftragPictureResponse getTransportAuftragPicture(BraleRel.getTransportAuftragPictureRequest request) {
            return base.Channel.getTransportAuftragPicture(request);
        }
        
        public System.Threading.Tasks.Task<BraleRel.getTransportAuftragPictureResponse> getTransportAuftragPictureAsync(BraleRel.getTransportAuftragPictureRequest request) {
            return base.Channel.getTransportAuftragPictureAsync(request);
        }
        
        public BraleRel.postTransportAuftragResponse postTransportAuftrag(BraleRel.postTransportAuftragRequest request) {
            return base.Channel.postTransportAuftrag(request);
        }
        
        public System.Threading.Tasks.Task<BraleRel.postTransportAuftragResponse> postTransportAuftragAsync(BraleRel.postTransportAuftragRequest request) {
            return base.Channel.postTransportAuftragAsync(request);
        }
        
        public BraleRel.getLieferscheinResponse getLieferschein(BraleRel.getLieferscheinRequest request) {
            return base.Channel.getLieferschein(request);
        }
        
        public System.Threading.Tasks.Task<BraleRel.getLieferscheinResponse> getLieferscheinAsync(BraleRel.getLieferscheinRequest request) {
            return base.Channel.getLieferscheinAsync(request);
        }
        
        public BraleRel.postLieferscheinResponse postLieferschein(BraleRel.postLieferscheinRequest request) {
            return base.Channel.postLieferschein(request);
        }
        
        public System.Threading.Tasks.Task<BraleRel.postLieferscheinResponse> postLieferscheinAsync(BraleRel.postLieferscheinRequest request) {
            return base.Channel.postLieferscheinAsync(request);
        }
        
        public BraleRel.getLieferscheinPictureResponse getLieferscheinPicture(BraleRel.getLieferscheinPictureRequest request) {
            return base.Channel.getLieferscheinPicture(request);
        }
        
        public System.Threading.Tasks.Task<BraleRel.getLieferscheinPictureResponse> getLieferscheinPictureAsync(BraleRel.getLieferscheinPictureRequest request) {
            return base.Channel.getLieferscheinPictureAsync(request);
        }
        
        public BraleRel.getBereitstellungResponse getBereitstellung(BraleRel.getBereitstellungRequest request) {
            return base.Channel.getBereitstellung(request);
        }
        
        public System.Threading.Tasks.Task<BraleRel.getBereitstellungResponse> getBereitstellungAsync(BraleRel.getBereitstellungRequest request) {
            return base.Channel.getBereitstellungAsync(request);
        }
        
        public BraleRel.getBereitstellungPictureResponse getBereitstellungPicture(BraleRel.getBereitstellungPictureRequest request) {
            return base.Channel.getBereitstellungPicture(request);
        }
        
        public System.Threading.Tasks.Task<BraleRel.getBereitstellungPictureResponse> getBereitstellungPictureAsync(BraleRel.getBereitstellungPictureRequest request) {
            return base.Channel.getBereitstellungPictureAsync(request);
        }
        
        public BraleRel.postBereitstellungResponse postBereitstellung(BraleRel.postBereitstellungRequest request) {
            return base.Channel.postBereitstellung(request);
        }
        
        public System.Threading.Tasks.Task<BraleRel.postBereitstellungResponse> postBereitstellungAsync(BraleRel.postBereitstellungRequest request) {
            return base.Channel.postBereitstellungAsync(request);
        }
        
        public BraleRel.postAnlieferbestatigungResponse postAnlieferbestatigung(BraleRel.postAnlieferbestatigungRequest request) {
            return base.Channel.postAnlieferbestatigung(request);
        }
        
        public System.Threading.Tasks.Task<BraleRel.postAnlieferbestatigungResponse> postAnlieferbestatigungAsync(BraleRel.postAnlieferbestatigungRequest request) {
            return base.Channel.postAnlieferbestatigungAsync(request);
        }
        
        public BraleRel.postTransportDeliveryNoteResponse postTransportDeliveryNote(BraleRel.postTransportDeliveryNoteRequest request) {
            return base.Channel.postTransportDeliveryNote(request);
        }
        
        public System.Threading.Tasks.Task<BraleRel.postTransportDeliveryNoteResponse> postTransportDeliveryNoteAsync(BraleRel.postTransportDeliveryNoteRequest request) {
            return base.Channel.postTransportDeliveryNoteAsync(request);
        }
        
        public BraleRel.getConfigResponse getConfig(BraleRel.getConfigRequest request) {
            return base.Channel.getConfig(request);
        }
        
        public System.Threading.Tasks.Task<BraleRel.getConfigResponse> getConfigAsync(BraleRel.getConfigRequest request) {
            return base.Channel.getConfigAsync(request);
        }
        
        public BraleRel.getLayersResponse getLayers(BraleRel.getLayersRequest request) {
            return base.Channel.getLayers(request);
        }
        
        public System.Threading.Tasks.Task<BraleRel.getLayersResponse> getLayersAsync(BraleRel.getLayersRequest request) {
            return base.Channel.getLayersAsync(request);
        }
        
        public BraleRel.getOBRINOConfigResponse getOBRINOConfig(BraleRel.getOBRINOConfigRequest request) {
            return base.Channel.getOBRINOConfig(request);
        }
        
        public System.Threading.Tasks.Task<BraleRel.getOBRINOConfigResponse> getOBRINOConfigAsync(BraleRel.getOBRINOConfigRequest request) {
            return base.Channel.getOBRINOConfigAsync(request);
        }
        
        public BraleRel.getOBRINOLayersResponse getOBRINOLayers(BraleRel.getOBRINOLayersRequest request) {
            return base.Channel.getOBRINOLayers(request);
        }
        
        public System.Threading.Tasks.Task<BraleRel.getOBRINOLayersResponse> getOBRINOLayersAsync(BraleRel.getOBRINOLayersRequest request) {
            return base.Channel.getOBRINOLayersAsync(request);
        }
        
        public BraleRel.postOBRINOResponse postOBRINO(BraleRel.postOBRINORequest request) {
            return base.Channel.postOBRINO(request);
        }
        
        public System.Threading.Tasks.Task<BraleRel.postOBRINOResponse> postOBRINOAsync(BraleRel.postOBRINORequest request) {
            return base.Channel.postOBRINOAsync(request);
        }
        
        public BraleRel.getOBRINOResponse getOBRINO(BraleRel.getOBRINORequest request) {
            return base.Channel.getOBRINO(request);
        }
        
        public System.Threading.Tasks.Task<BraleRel.getOBRINOResponse> getOBRINOAsync(BraleRel.getOBRINORequest request) {
            return base.Channel.getOBRINOAsync(request);
        }
        
        public BraleRel.getOBRINOGeoObjectResponse getOBRINOGeoObject(BraleRel.getOBRINOGeoObjectRequest request) {
            return base.Channel.getOBRINOGeoObject(request);
        }
        
        public System.Threading.Tasks.Task<BraleRel.getOBRINOGeoObjectResponse> getOBRINOGeoObjectAsync(BraleRel.getOBRINOGeoObjectRequest request) {
            return base.Channel.getOBRINOGeoObjectAsync(request);
        }
        
        public BraleRel.postOBRINOGeoObjectResponse postOBRINOGeoObject(BraleRel.postOBRINOGeoObjectRequest request) {
            return base.Channel.postOBRINOGeoObject(request);
        }
        
        public System.Threading.Tasks.Task<BraleRel.postOBRINOGeoObjectResponse> postOBRINOGeoObjectAsync(BraleRel.postOBRINOGeoObjectRequest request) {
            return base.Channel.postOBRINOGeoObjectAsync(request);
        }
        
        public BraleRel.getOBRINOConfigGeoObjectResponse getOBRINOConfigGeoObject(BraleRel.getOBRINOConfigGeoObjectRequest request) {
            return base.Channel.getOBRINOConfigGeoObject(request);
        }
        
        public System.Threading.Tasks.Task<BraleRel.getOBRINOConfigGeoObjectResponse> getOBRINOConfigGeoObjectAsync(BraleRel.getOBRINOConfigGeoObjectRequest request) {
            return base.Channel.getOBRINOConfigGeoObjectAsync(request);
        }
        
        public BraleRel.getMRNGConfigResponse getMRNGConfig(BraleRel.getMRNGConfigRequest request) {
            return base.Channel.getMRNGConfig(request);
        }
        
        public System.Threading.Tasks.Task<BraleRel.getMRNGConfigResponse> getMRNGConfigAsync(BraleRel.getMRNGConfigRequest request) {
            return base.Channel.getMRNGConfigAsync(request);
        }
        
        public BraleRel.getMRNGVorbelegungResponse getMRNGVorbelegung(BraleRel.getMRNGVorbelegungRequest request) {
            return base.Channel.getMRNGVorbelegung(request);
        }
        
        public System.Threading.Tasks.Task<BraleRel.getMRNGVorbelegungResponse> getMRNGVorbelegungAsync(BraleRel.getMRNGVorbelegungRequest request) {
            return base.Channel.getMRNGVorbelegungAsync(request);
        }
        
        public BraleRel.postMRNGHabResponse postMRNGHab(BraleRel.postMRNGHabRequest request) {
            return base.Channel.postMRNGHab(request);
        }
        
        public System.Threading.Tasks.Task<BraleRel.postMRNGHabResponse> postMRNGHabAsync(BraleRel.postMRNGHabRequest request) {
            return base.Channel.postMRNGHabAsync(request);
        }
        
        public BraleRel.postMRNGPolterPictureResponse postMRNGPolterPicture(BraleRel.postMRNGPolterPictureRequest request) {
            return base.Channel.postMRNGPolterPicture(request);
        }
        
        public System.Threading.Tasks.Task<BraleRel.postMRNGPolterPictureResponse> postMRNGPolterPictureAsync(BraleRel.postMRNGPolterPictureRequest request) {
            return base.Channel.postMRNGPolterPictureAsync(request);
        }
        
        public BraleRel.getMRNGHabResponse getMRNGHab(BraleRel.getMRNGHabRequest request) {
            return base.Channel.getMRNGHab(request);
        }
        
        public System.Threading.Tasks.Task<BraleRel.getMRNGHabResponse> getMRNGHabAsync(BraleRel.getMRNGHabRequest request) {
            return base.Channel.getMRNGHabAsync(request);
        }
        
        public BraleRel.getMRNGHabDelResponse getMRNGHabDel(BraleRel.getMRNGHabDelRequest request) {
            return base.Channel.getMRNGHabDel(request);
        }
        
        public System.Threading.Tasks.Task<BraleRel.getMRNGHabDelResponse> getMRNGHabDelAsync(BraleRel.getMRNGHabDelRequest request) {
            return base.Channel.getMRNGHabDelAsync(request);
        }
        
        public BraleRel.getMSTEHNGKonfigurationResponse getMSTEHNGKonfiguration(BraleRel.getMSTEHNGKonfigurationRequest request) {
            return base.Channel.getMSTEHNGKonfiguration(request);
        }
        
        public System.Threading.Tasks.Task<BraleRel.getMSTEHNGKonfigurationResponse> getMSTEHNGKonfigurationAsync(BraleRel.getMSTEHNGKonfigurationRequest request) {
            return base.Channel.getMSTEHNGKonfigurationAsync(request);
        }
        
        public BraleRel.postMSTEHNGListeResponse postMSTEHNGListe(BraleRel.postMSTEHNGListeRequest request) {
            return base.Channel.postMSTEHNGListe(request);
        }
        
        public System.Threading.Tasks.Task<BraleRel.postMSTEHNGListeResponse> postMSTEHNGListeAsync(BraleRel.postMSTEHNGListeRequest request) {
            return base.Channel.postMSTEHNGListeAsync(request);
        }
        
        public BraleRel.getNewsResponse getNews(BraleRel.getNewsRequest request) {
            return base.Channel.getNews(request);
        }
        
        public System.Threading.Tasks.Task<BraleRel.getNewsResponse> getNewsAsync(BraleRel.getNewsRequest request) {
            return base.Channel.getNewsAsync(request);
        }
        
        public BraleRel.getInfoResponse getInfo(BraleRel.getInfoRequest request) {
            return base.Channel.getInfo(request);
        }
        
        public System.Threading.Tasks.Task<BraleRel.getInfoResponse> getInfoAsync(BraleRel.getInfoRequest request) {
            return base.Channel.getInfoAsync(request);
        }
        
        public BraleRel.setMarkNewsAsReadResponse setMarkNewsAsRead(BraleRel.setMarkNewsAsReadRequest request) {
            return base.Channel.setMarkNewsAsRead(request);
        }
        
        public System.Threading.Tasks.Task<BraleRel.setMarkNewsAsReadResponse> setMarkNewsAsReadAsync(BraleRel.setMarkNewsAsReadRequest request) {
            return base.Channel.setMarkNewsAsReadAsync(request);
        }
        
        public BraleRel.setFirebaseTokenResponse setFirebaseToken(BraleRel.setFirebaseTokenRequest request) {
            return base.Channel.setFirebaseToken(request);
        }
        
        public System.Threading.Tasks.Task<BraleRel.setFirebaseTokenResponse> setFirebaseTokenAsync(BraleRel.setFirebaseTokenRequest request) {
            return base.Channel.setFirebaseTokenAsync(request);
        }
        
        public virtual System.Threading.Tasks.Task OpenAsync() {
            return System.Threading.Tasks.Task.Factory.FromAsync(((System.ServiceModel.ICommunicationObject)(this)).BeginOpen(null, null), new System.Action<System.IAsyncResult>(((System.ServiceModel.ICommunicationObject)(this)).EndOpen));
        }
        
        private static System.ServiceModel.Channels.Binding GetBindingForEndpoint(EndpointConfiguration endpointConfiguration) {
            if ((endpointConfiguration == EndpointConfiguration.BasicHttpBinding_IService)) {
                System.ServiceModel.BasicHttpBinding result = new System.ServiceModel.BasicHttpBinding();
                result.MaxBufferSize = int.MaxValue;
                result.ReaderQuotas = System.Xml.XmlDictionaryReaderQuotas.Max;
                result.MaxReceivedMessageSize = 2147483647;
                result.AllowCookies = true;
                return result;
            }
            throw new System.InvalidOperationException(string.Format("Could not find endpoint with name \'{0}\'.", endpointConfiguration));
        }
        
        private static System.ServiceModel.EndpointAddress GetEndpointAddress(EndpointConfiguration endpointConfiguration) {
            if ((endpointConfiguration == EndpointConfiguration.BasicHttpBinding_IService)) {
                return new System.ServiceModel.EndpointAddress("http://203.0.113.10:35795/BRALERELCORE/Service.svc");
            }
            throw new System.InvalidOperationException(string.Format("Could not find endpoint with name \'{0}\'.", endpointConfiguration));
        }
        
        private static System.ServiceModel.Channels.Binding GetDefaultBinding() {
            return ServiceClient.GetBindingForEndpoint(EndpointConfiguration.BasicHttpBinding_IService);
        }
        
        private static System.ServiceModel.EndpointAddress GetDefaultEndpointAddress() {
            return ServiceClient.GetEndpointAddress(EndpointConfiguration.BasicHttpBinding_IService);
        }

        public enum EndpointConfiguration {
            
            BasicHttpBinding_IService,
        }
    }
}
