namespace BraleRel {
    using System;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "8.0.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://tempuri.org/")]
    public partial class getLieferscheinPictureResponse : object, System.ComponentModel.INotifyPropertyChanged {
        
        private System.Nullable<int> codeField;
        
        private string messageField;
        
        private string dataField;
        
        public System.Nullable<int> code {
            get {
                return this.codeField;
            }
            set {
                if ((this.codeField.Equals(value) != true)) {
                    this.codeField = value;
                    this.RaisePropertyChanged("code");
                }
            }
        }
        
        public string message {
            get {
                return this.messageField;
            }
            set {
                if ((object.ReferenceEquals(this.messageField, value) != true)) {
                    this.messageField = value;
                    this.RaisePropertyChanged("message");
                }
            }
        }
        
        public string data {
            get {
                return this.dataField;
            }
            set {
                if ((object.ReferenceEquals(this.dataField, value) != true)) {
                    this.dataField = value;
                    this.RaisePropertyChanged("data");
                }
            }
        }
        
        public event System.ComponentModel.PropertyChangedEventHandler PropertyChanged;
        
        protected void RaisePropertyChanged(string propertyName) {
            System.ComponentModel.PropertyChangedEventHandler propertyChanged = this.PropertyChanged;
            if ((propertyChanged != null)) {
                propertyChanged(this, new System.ComponentModel.PropertyChangedEventArgs(propertyName));
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "8.0.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://tempuri.org/")]
    public partial class setMarkNewsAsReadResponse : object, System.ComponentModel.INotifyPropertyChanged {
        
        private string seqNoField;
        
        private string newsStatusField;
        
        private string newsTimeStampField;
        
        public string seqNo {
            get {
                return this.seqNoField;
            }
            set {
                if ((object.ReferenceEquals(this.seqNoField, value) != true)) {
                    this.seqNoField = value;
                    this.RaisePropertyChanged("seqNo");
                }
            }
        }
        
        public string newsStatus {
            get {
                return this.newsStatusField;
            }
            set {
                if ((object.ReferenceEquals(this.newsStatusField, value) != true)) {
                    this.newsStatusField = value;
                    this.RaisePropertyChanged("newsStatus");
                }
            }
        }
        
        public string newsTimeStamp {
            get {
                return this.newsTimeStampField;
            }
            set {
                if ((object.ReferenceEquals(this.newsTimeStampField, value) != true)) {
                    this.newsTimeStampField = value;
                    this.RaisePropertyChanged("newsTimeStamp");
                }
            }
        }
        
        public event System.ComponentModel.PropertyChangedEventHandler PropertyChanged;
        
        protected void RaisePropertyChanged(string propertyName) {
            System.ComponentModel.PropertyChangedEventHandler propertyChanged = this.PropertyChanged;
            if ((propertyChanged != null)) {
                propertyChanged(this, new System.ComponentModel.PropertyChangedEventArgs(propertyName));
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "8.0.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://tempuri.org/")]
    public partial class postLieferscheinRequest : object, System.ComponentModel.INotifyPropertyChanged {
        
        private string tourIdField;
        
        private string ladeplatzTourIdField;
        
        private string dataField;
        
        private string pictureField;
        
        public string tourId {
            get {
                return this.tourIdField;
            }
            set {
                if ((object.ReferenceEquals(this.tourIdField, value) != true)) {
                    this.tourIdField = value;
                    this.RaisePropertyChanged("tourId");
                }
            }
        }
        
        public string ladeplatzTourId {
            get {
                return this.ladeplatzTourIdField;
            }
            set {
                if ((object.ReferenceEquals(this.ladeplatzTourIdField, value) != true)) {
                    this.ladeplatzTourIdField = value;
                    this.RaisePropertyChanged("ladeplatzTourId");
                }
            }
        }
        
        public string data {
            get {
                return this.dataField;
            }
            set {
                if ((object.ReferenceEquals(this.dataField, value) != true)) {
                    this.dataField = value;
                    this.RaisePropertyChanged("data");
                }
            }
        }
        
        public string picture {
            get {
                return this.pictureField;
            }
            set {
                if ((object.ReferenceEquals(this.pictureField, value) != true)) {
                    this.pictureField = value;
                    this.RaisePropertyChanged("picture");
                }
            }
        }
        
        public event System.ComponentModel.PropertyChangedEventHandler PropertyChanged;
        
        protected void RaisePropertyChanged(string propertyName) {
            System.ComponentModel.PropertyChangedEventHandler propertyChanged = this.PropertyChanged;
            if ((propertyChanged != null)) {
                propertyChanged(this, new System.ComponentModel.PropertyChangedEventArgs(propertyName));
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "8.0.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://tempuri.org/")]
    public partial class postOBRINOGeoObjectRequest : object, System.ComponentModel.INotifyPropertyChanged {
        
        private int obrinoVersionField;
        
        private int obrinoLanguageField;
        
        private string objectIdField;
        
        private string dataField;
        
        private string pictureField;
        
        public int obrinoVersion {
            get {
                return this.obrinoVersionField;
            }
            set {
                if ((this.obrinoVersionField.Equals(value) != true)) {
                    this.obrinoVersionField = value;
                    this.RaisePropertyChanged("obrinoVersion");
                }
            }
        }
        
        public int obrinoLanguage {
            get {
                return this.obrinoLanguageField;
            }
            set {
                if ((this.obrinoLanguageField.Equals(value) != true)) {
                    this.obrinoLanguageField = value;
                    this.RaisePropertyChanged("obrinoLanguage");
                }
            }
        }
        
        public string objectId {
            get {
                return this.objectIdField;
            }
            set {
                if ((object.ReferenceEquals(this.objectIdField, value) != true)) {
                    this.objectIdField = value;
                    this.RaisePropertyChanged("objectId");
                }
            }
        }
        
        public string data {
            get {
                return this.dataField;
            }
            set {
                if ((object.ReferenceEquals(this.dataField, value) != true)) {
                    this.dataField = value;
                    this.RaisePropertyChanged("data");
                }
            }
        }
        
        public string picture {
            get {
                return this.pictureField;
            }
            set {
                if ((object.ReferenceEquals(this.pictureField, value) != true)) {
                    this.pictureField = value;
                    this.RaisePropertyChanged("picture");
                }
            }
        }
        
        public event System.ComponentModel.PropertyChangedEventHandler PropertyChanged;
        
        protected void RaisePropertyChanged(string propertyName) {
            System.ComponentModel.PropertyChangedEventHandler propertyChanged = this.PropertyChanged;
            if ((propertyChanged != null)) {
                propertyChanged(this, new System.ComponentModel.PropertyChangedEventArgs(propertyName));
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "8.0.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://tempuri.org/")]
    public partial class postOBRINOResponse : object, System.ComponentModel.INotifyPropertyChanged {
        
        private int codeField;
        
        private string messageField;
        
        private string dataField;
        
        public int code {
            get {
                return this.codeField;
            }
            set {
                if ((this.codeField.Equals(value) != true)) {
                    this.codeField = value;
                    this.RaisePropertyChanged("code");
                }
            }
        }
        
        public string message {
            get {
                return this.messageField;
            }
            set {
                if ((object.ReferenceEquals(this.messageField, value) != true)) {
                    this.messageField = value;
                    this.RaisePropertyChanged("message");
                }
            }
        }
        
        public string data {
            get {
                return this.dataField;
            }
            set {
                if ((object.ReferenceEquals(this.dataField, value) != true)) {
                    this.dataField = value;
                    this.RaisePropertyChanged("data");
                }
            }
        }
        
        public event System.ComponentModel.PropertyChangedEventHandler PropertyChanged;
        
        protected void RaisePropertyChanged(string propertyName) {
            System.ComponentModel.PropertyChangedEventHandler propertyChanged = this.PropertyChanged;
            if ((propertyChanged != null)) {
                propertyChanged(this, new System.ComponentModel.PropertyChangedEventArgs(propertyName));
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "8.0.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://tempuri.org/")]
    public partial class getOBRINOConfigGeoObjectRequest : object, System.ComponentModel.INotifyPropertyChanged {
        
        private int obrinoVersionField;
        
        private int obrinoLanguageField;
        
        public int obrinoVersion {
            get {
                return this.obrinoVersionField;
            }
            set {
                if ((this.obrinoVersionField.Equals(value) != true)) {
                    this.obrinoVersionField = value;
                    this.RaisePropertyChanged("obrinoVersion");
                }
            }
        }
        
        public int obrinoLanguage {
            get {
                return this.obrinoLanguageField;
            }
            set {
                if ((this.obrinoLanguageField.Equals(value) != true)) {
                    this.obrinoLanguageField = value;
                    this.RaisePropertyChanged("obrinoLanguage");
                }
            }
        }
        
        public event System.ComponentModel.PropertyChangedEventHandler PropertyChanged;
        
        protected void RaisePropertyChanged(string propertyName) {
            System.ComponentModel.PropertyChangedEventHandler propertyChanged = this.PropertyChanged;
            if ((propertyChanged != null)) {
                propertyChanged(this, new System.ComponentModel.PropertyChangedEventArgs(propertyName));
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "8.0.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://tempuri.org/")]
    public partial class getOBRINOConfigGeoObjectResponse : object, System.ComponentModel.INotifyPropertyChanged {
        
        private int codeField;
        
        private string messageField;
        
        private string dataField;
        
        public int code {
            get {
                return this.codeField;
            }
            set {
                if ((this.codeField.Equals(value) != true)) {
                    this.codeField = value;
                    this.RaisePropertyChanged("code");
                }
            }
        }
        
        public string message {
            get {
                return this.messageField;
            }
            set {
                if ((object.ReferenceEquals(this.messageField, value) != true)) {
                    this.messageField = value;
                    this.RaisePropertyChanged("message");
                }
            }
        }
        
        public string data {
            get {
                return this.dataField;
            }
            set {
                if ((object.ReferenceEquals(this.dataField, value) != true)) {
                    this.dataField = value;
                    this.RaisePropertyChanged("data");
                }
            }
        }
        
        public event System.ComponentModel.PropertyChangedEventHandler PropertyChanged;
        
        protected void RaisePropertyChanged(string propertyName) {
            System.ComponentModel.PropertyChangedEventHandler propertyChanged = this.PropertyChanged;
            if ((propertyChanged != null)) {
                propertyChanged(this, new System.ComponentModel.PropertyChangedEventArgs(propertyName));
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "8.0.0")]
    [System.ServiceModel.ServiceContractAttribute(ConfigurationName="BraleRel.IService")]
    public interface IService {
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/CheckService", ReplyAction="http://tempuri.org/IService/CheckServiceResponse")]
        CheckServiceResponse CheckService(CheckServiceRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/CheckService", ReplyAction="http://tempuri.org/IService/CheckServiceResponse")]
        System.Threading.Tasks.Task<CheckServiceResponse> CheckServiceAsync(CheckServiceRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/GpxUploadData", ReplyAction="http://tempuri.org/IService/GpxUploadDataResponse")]
        GpxUploadDataResponse GpxUploadData(GpxUploadDataRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/GpxUploadData", ReplyAction="http://tempuri.org/IService/GpxUploadDataResponse")]
        System.Threading.Tasks.Task<GpxUploadDataResponse> GpxUploadDataAsync(GpxUploadDataRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/getVertrag", ReplyAction="http://tempuri.org/IService/getVertragResponse")]
        getVertragResponse getVertrag(getVertragRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/getVertrag", ReplyAction="http://tempuri.org/IService/getVertragResponse")]
        System.Threading.Tasks.Task<getVertragResponse> getVertragAsync(getVertragRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/postVertrag", ReplyAction="http://tempuri.org/IService/postVertragResponse")]
        postVertragResponse postVertrag(postVertragRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/postVertrag", ReplyAction="http://tempuri.org/IService/postVertragResponse")]
        System.Threading.Tasks.Task<postVertragResponse> postVertragAsync(postVertragRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/getTransportAuftrag", ReplyAction="http://tempuri.org/IService/getTransportAuftragResponse")]
        getTransportAuftragResponse getTransportAuftrag(getTransportAuftragRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/getTransportAuftrag", ReplyAction="http://tempuri.org/IService/getTransportAuftragResponse")]
        System.Threading.Tasks.Task<getTransportAuftragResponse> getTransportAuftragAsync(getTransportAuftragRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/getTransportAuftragPicture", ReplyAction="http://tempuri.org/IService/getTransportAuftragPictureResponse")]
        getTransportAuftragPictureResponse getTransportAuftragPicture(getTransportAuftragPictureRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/getTransportAuftragPicture", ReplyAction="http://tempuri.org/IService/getTransportAuftragPictureResponse")]
        System.Threading.Tasks.Task<getTransportAuftragPictureResponse> getTransportAuftragPictureAsync(getTransportAuftragPictureRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/postTransportAuftrag", ReplyAction="http://tempuri.org/IService/postTransportAuftragResponse")]
        postTransportAuftragResponse postTransportAuftrag(postTransportAuftragRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/postTransportAuftrag", ReplyAction="http://tempuri.org/IService/postTransportAuftragResponse")]
        System.Threading.Tasks.Task<postTransportAuftragResponse> postTransportAuftragAsync(postTransportAuftragRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/getLieferschein", ReplyAction="http://tempuri.org/IService/getLieferscheinResponse")]
        getLieferscheinResponse getLieferschein(getLieferscheinRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/getLieferschein", ReplyAction="http://tempuri.org/IService/getLieferscheinResponse")]
        System.Threading.Tasks.Task<getLieferscheinResponse> getLieferscheinAsync(getLieferscheinRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/postLieferschein", ReplyAction="http://tempuri.org/IService/postLieferscheinResponse")]
        postLieferscheinResponse postLieferschein(postLieferscheinRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/postLieferschein", ReplyAction="http://tempuri.org/IService/postLieferscheinResponse")]
        System.Threading.Tasks.Task<postLieferscheinResponse> postLieferscheinAsync(postLieferscheinRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/getLieferscheinPicture", ReplyAction="http://tempuri.org/IService/getLieferscheinPictureResponse")]
        getLieferscheinPictureResponse getLieferscheinPicture(getLieferscheinPictureRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/getLieferscheinPicture", ReplyAction="http://tempuri.org/IService/getLieferscheinPictureResponse")]
        System.Threading.Tasks.Task<getLieferscheinPictureResponse> getLieferscheinPictureAsync(getLieferscheinPictureRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/getBereitstellung", ReplyAction="http://tempuri.org/IService/getBereitstellungResponse")]
        getBereitstellungResponse getBereitstellung(getBereitstellungRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/getBereitstellung", ReplyAction="http://tempuri.org/IService/getBereitstellungResponse")]
        System.Threading.Tasks.Task<getBereitstellungResponse> getBereitstellungAsync(getBereitstellungRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/getBereitstellungPicture", ReplyAction="http://tempuri.org/IService/getBereitstellungPictureResponse")]
        getBereitstellungPictureResponse getBereitstellungPicture(getBereitstellungPictureRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/getBereitstellungPicture", ReplyAction="http://tempuri.org/IService/getBereitstellungPictureResponse")]
        System.Threading.Tasks.Task<getBereitstellungPictureResponse> getBereitstellungPictureAsync(getBereitstellungPictureRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/postBereitstellung", ReplyAction="http://tempuri.org/IService/postBereitstellungResponse")]
        postBereitstellungResponse postBereitstellung(postBereitstellungRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/postBereitstellung", ReplyAction="http://tempuri.org/IService/postBereitstellungResponse")]
        System.Threading.Tasks.Task<postBereitstellungResponse> postBereitstellungAsync(postBereitstellungRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/postAnlieferbestatigung", ReplyAction="http://tempuri.org/IService/postAnlieferbestatigungResponse")]
        postAnlieferbestatigungResponse postAnlieferbestatigung(postAnlieferbestatigungRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/postAnlieferbestatigung", ReplyAction="http://tempuri.org/IService/postAnlieferbestatigungResponse")]
        System.Threading.Tasks.Task<postAnlieferbestatigungResponse> postAnlieferbestatigungAsync(postAnlieferbestatigungRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/postTransportDeliveryNote", ReplyAction="http://tempuri.org/IService/postTransportDeliveryNoteResponse")]
        postTransportDeliveryNoteResponse postTransportDeliveryNote(postTransportDeliveryNoteRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/postTransportDeliveryNote", ReplyAction="http://tempuri.org/IService/postTransportDeliveryNoteResponse")]
        System.Threading.Tasks.Task<postTransportDeliveryNoteResponse> postTransportDeliveryNoteAsync(postTransportDeliveryNoteRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/getConfig", ReplyAction="http://tempuri.org/IService/getConfigResponse")]
        getConfigResponse getConfig(getConfigRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/getConfig", ReplyAction="http://tempuri.org/IService/getConfigResponse")]
        System.Threading.Tasks.Task<getConfigResponse> getConfigAsync(getConfigRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/getLayers", ReplyAction="http://tempuri.org/IService/getLayersResponse")]
        getLayersResponse getLayers(getLayersRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/getLayers", ReplyAction="http://tempuri.org/IService/getLayersResponse")]
        System.Threading.Tasks.Task<getLayersResponse> getLayersAsync(getLayersRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/getOBRINOConfig", ReplyAction="http://tempuri.org/IService/getOBRINOConfigResponse")]
        getOBRINOConfigResponse getOBRINOConfig(getOBRINOConfigRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/getOBRINOConfig", ReplyAction="http://tempuri.org/IService/getOBRINOConfigResponse")]
        System.Threading.Tasks.Task<getOBRINOConfigResponse> getOBRINOConfigAsync(getOBRINOConfigRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/getOBRINOLayers", ReplyAction="http://tempuri.org/IService/getOBRINOLayersResponse")]
        getOBRINOLayersResponse getOBRINOLayers(getOBRINOLayersRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/getOBRINOLayers", ReplyAction="http://tempuri.org/IService/getOBRINOLayersResponse")]
        System.Threading.Tasks.Task<getOBRINOLayersResponse> getOBRINOLayersAsync(getOBRINOLayersRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/postOBRINO", ReplyAction="http://tempuri.org/IService/postOBRINOResponse")]
        postOBRINOResponse postOBRINO(postOBRINORequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/postOBRINO", ReplyAction="http://tempuri.org/IService/postOBRINOResponse")]
        System.Threading.Tasks.Task<postOBRINOResponse> postOBRINOAsync(postOBRINORequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/getOBRINO", ReplyAction="http://tempuri.org/IService/getOBRINOResponse")]
        getOBRINOResponse getOBRINO(getOBRINORequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/getOBRINO", ReplyAction="http://tempuri.org/IService/getOBRINOResponse")]
        System.Threading.Tasks.Task<getOBRINOResponse> getOBRINOAsync(getOBRINORequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/getOBRINOGeoObject", ReplyAction="http://tempuri.org/IService/getOBRINOGeoObjectResponse")]
        getOBRINOGeoObjectResponse getOBRINOGeoObject(getOBRINOGeoObjectRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/getOBRINOGeoObject", ReplyAction="http://tempuri.org/IService/getOBRINOGeoObjectResponse")]
        System.Threading.Tasks.Task<getOBRINOGeoObjectResponse> getOBRINOGeoObjectAsync(getOBRINOGeoObjectRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/postOBRINOGeoObject", ReplyAction="http://tempuri.org/IService/postOBRINOGeoObjectResponse")]
        postOBRINOGeoObjectResponse postOBRINOGeoObject(postOBRINOGeoObjectRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/postOBRINOGeoObject", ReplyAction="http://tempuri.org/IService/postOBRINOGeoObjectResponse")]
        System.Threading.Tasks.Task<postOBRINOGeoObjectResponse> postOBRINOGeoObjectAsync(postOBRINOGeoObjectRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/getOBRINOConfigGeoObject", ReplyAction="http://tempuri.org/IService/getOBRINOConfigGeoObjectResponse")]
        getOBRINOConfigGeoObjectResponse getOBRINOConfigGeoObject(getOBRINOConfigGeoObjectRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/getOBRINOConfigGeoObject", ReplyAction="http://tempuri.org/IService/getOBRINOConfigGeoObjectResponse")]
        System.Threading.Tasks.Task<getOBRINOConfigGeoObjectResponse> getOBRINOConfigGeoObjectAsync(getOBRINOConfigGeoObjectRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/getMRNGConfig", ReplyAction="http://tempuri.org/IService/getMRNGConfigResponse")]
        getMRNGConfigResponse getMRNGConfig(getMRNGConfigRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/getMRNGConfig", ReplyAction="http://tempuri.org/IService/getMRNGConfigResponse")]
        System.Threading.Tasks.Task<getMRNGConfigResponse> getMRNGConfigAsync(getMRNGConfigRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/getMRNGVorbelegung", ReplyAction="http://tempuri.org/IService/getMRNGVorbelegungResponse")]
        getMRNGVorbelegungResponse getMRNGVorbelegung(getMRNGVorbelegungRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/getMRNGVorbelegung", ReplyAction="http://tempuri.org/IService/getMRNGVorbelegungResponse")]
        System.Threading.Tasks.Task<getMRNGVorbelegungResponse> getMRNGVorbelegungAsync(getMRNGVorbelegungRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/postMRNGHab", ReplyAction="http://tempuri.org/IService/postMRNGHabResponse")]
        postMRNGHabResponse postMRNGHab(postMRNGHabRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/postMRNGHab", ReplyAction="http://tempuri.org/IService/postMRNGHabResponse")]
        System.Threading.Tasks.Task<postMRNGHabResponse> postMRNGHabAsync(postMRNGHabRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/postMRNGPolterPicture", ReplyAction="http://tempuri.org/IService/postMRNGPolterPictureResponse")]
        postMRNGPolterPictureResponse postMRNGPolterPicture(postMRNGPolterPictureRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/postMRNGPolterPicture", ReplyAction="http://tempuri.org/IService/postMRNGPolterPictureResponse")]
        System.Threading.Tasks.Task<postMRNGPolterPictureResponse> postMRNGPolterPictureAsync(postMRNGPolterPictureRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/getMRNGHab", ReplyAction="http://tempuri.org/IService/getMRNGHabResponse")]
        getMRNGHabResponse getMRNGHab(getMRNGHabRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/getMRNGHab", ReplyAction="http://tempuri.org/IService/getMRNGHabResponse")]
        System.Threading.Tasks.Task<getMRNGHabResponse> getMRNGHabAsync(getMRNGHabRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/getMRNGHabDel", ReplyAction="http://tempuri.org/IService/getMRNGHabDelResponse")]
        getMRNGHabDelResponse getMRNGHabDel(getMRNGHabDelRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/getMRNGHabDel", ReplyAction="http://tempuri.org/IService/getMRNGHabDelResponse")]
        System.Threading.Tasks.Task<getMRNGHabDelResponse> getMRNGHabDelAsync(getMRNGHabDelRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/getMSTEHNGKonfiguration", ReplyAction="http://tempuri.org/IService/getMSTEHNGKonfigurationResponse")]
        getMSTEHNGKonfigurationResponse getMSTEHNGKonfiguration(getMSTEHNGKonfigurationRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/getMSTEHNGKonfiguration", ReplyAction="http://tempuri.org/IService/getMSTEHNGKonfigurationResponse")]
        System.Threading.Tasks.Task<getMSTEHNGKonfigurationResponse> getMSTEHNGKonfigurationAsync(getMSTEHNGKonfigurationRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/postMSTEHNGListe", ReplyAction="http://tempuri.org/IService/postMSTEHNGListeResponse")]
        postMSTEHNGListeResponse postMSTEHNGListe(postMSTEHNGListeRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/postMSTEHNGListe", ReplyAction="http://tempuri.org/IService/postMSTEHNGListeResponse")]
        System.Threading.Tasks.Task<postMSTEHNGListeResponse> postMSTEHNGListeAsync(postMSTEHNGListeRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/getNews", ReplyAction="http://tempuri.org/IService/getNewsResponse")]
        getNewsResponse getNews(getNewsRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/getNews", ReplyAction="http://tempuri.org/IService/getNewsResponse")]
        System.Threading.Tasks.Task<getNewsResponse> getNewsAsync(getNewsRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/getInfo", ReplyAction="http://tempuri.org/IService/getInfoResponse")]
        getInfoResponse getInfo(getInfoRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/getInfo", ReplyAction="http://tempuri.org/IService/getInfoResponse")]
        System.Threading.Tasks.Task<getInfoResponse> getInfoAsync(getInfoRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/setMarkNewsAsRead", ReplyAction="http://tempuri.org/IService/setMarkNewsAsReadResponse")]
        setMarkNewsAsReadResponse setMarkNewsAsRead(setMarkNewsAsReadRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/setMarkNewsAsRead", ReplyAction="http://tempuri.org/IService/setMarkNewsAsReadResponse")]
        System.Threading.Tasks.Task<setMarkNewsAsReadResponse> setMarkNewsAsReadAsync(setMarkNewsAsReadRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/setFirebaseToken", ReplyAction="http://tempuri.org/IService/setFirebaseTokenResponse")]
        setFirebaseTokenResponse setFirebaseToken(setFirebaseTokenRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/setFirebaseToken", ReplyAction="http://tempuri.org/IService/setFirebaseTokenResponse")]
        System.Threading.Tasks.Task<setFirebaseTokenResponse> setFirebaseTokenAsync(setFirebaseTokenRequest request);
    }
}
