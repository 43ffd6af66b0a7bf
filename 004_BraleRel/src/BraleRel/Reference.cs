namespace BraleRel {
    [System.ServiceModel.MessageContractAttribute(WrapperName = "getLieferscheinPictureResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class getLieferscheinPictureResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://tempuri.org/", Order=0)]
        public string getLieferscheinPictureResult;

        public getLieferscheinPictureResponse() {
        }

        public getLieferscheinPictureResponse(string getLieferscheinPictureResult) {
            this.getLieferscheinPictureResult = getLieferscheinPictureResult;
        }
    }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "getBereitstellungResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "8.0.0")]
    public partial class getBereitstellungResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://tempuri.org/", Order=0)]
        public string getBereitstellungResult;

        public getBereitstellungResponse() {
        }

        public getBereitstellungResponse(string getBereitstellungResult) {
            this.getBereitstellungResult = getBereitstellungResult;
        }
    }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "getBereitstellungPictureResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "8.0.0")]
    public partial class getBereitstellungPictureResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://tempuri.org/", Order=0)]
        public string getBereitstellungPictureResult;

        public getBereitstellungPictureResponse() {
        }

        public getBereitstellungPictureResponse(string getBereitstellungPictureResult) {
            this.getBereitstellungPictureResult = getBereitstellungPictureResult;
        }
    }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "postBereitstellungResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "8.0.0")]
    public partial class postBereitstellungResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://tempuri.org/", Order=0)]
        public string postBereitstellungResult;

        public postBereitstellungResponse() {
        }

        public postBereitstellungResponse(string postBereitstellungResult) {
            this.postBereitstellungResult = postBereitstellungResult;
        }
    }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "postAnlieferbestatigungResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "8.0.0")]
    public partial class postAnlieferbestatigungResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://tempuri.org/", Order=0)]
        public string postAnlieferbestatigungResult;

        public postAnlieferbestatigungResponse() {
        }

        public postAnlieferbestatigungResponse(string postAnlieferbestatigungResult) {
            this.postAnlieferbestatigungResult = postAnlieferbestatigungResult;
        }
    }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "postTransportDeliveryNoteResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "8.0.0")]
    public partial class postTransportDeliveryNoteResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://tempuri.org/", Order=0)]
        public string postTransportDeliveryNoteResult;

        public postTransportDeliveryNoteResponse() {
        }

        public postTransportDeliveryNoteResponse(string postTransportDeliveryNoteResult) {
            this.postTransportDeliveryNoteResult = postTransportDeliveryNoteResult;
        }
    }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "getConfigResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "8.0.0")]
    public partial class getConfigResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://tempuri.org/", Order=0)]
        public string getConfigResult;

        public getConfigResponse() {
        }

        public getConfigResponse(string getConfigResult) {
            this.getConfigResult = getConfigResult;
        }
    }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "getLayersResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "8.0.0")]
    public partial class getLayersResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://tempuri.org/", Order=0)]
        public string getLayersResult;

        public getLayersResponse() {
        }

        public getLayersResponse(string getLayersResult) {
            this.getLayersResult = getLayersResult;
        }
    }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "getOBRINOConfigResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "8.0.0")]
    public partial class getOBRINOConfigResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://tempuri.org/", Order=0)]
        public string getOBRINOConfigResult;

        public getOBRINOConfigResponse() {
        }

        public getOBRINOConfigResponse(string getOBRINOConfigResult) {
            this.getOBRINOConfigResult = getOBRINOConfigResult;
        }
    }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "getOBRINOLayersResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "8.0.0")]
    public partial class getOBRINOLayersResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://tempuri.org/", Order=0)]
        public string getOBRINOLayersResult;

        public getOBRINOLayersResponse() {
        }

        public getOBRINOLayersResponse(string getOBRINOLayersResult) {
            this.getOBRINOLayersResult = getOBRINOLayersResult;
        }
    }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "postOBRINOResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class postOBRINOResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://tempuri.org/", Order=0)]
        public string postOBRINOResult;

        public postOBRINOResponse() {
        }

        public postOBRINOResponse(string postOBRINOResult) {
            this.postOBRINOResult = postOBRINOResult;
        }
    }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "getOBRINOResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "8.0.0")]
    public partial class getOBRINOResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://tempuri.org/", Order=0)]
        public string getOBRINOResult;

        public getOBRINOResponse() {
        }

        public getOBRINOResponse(string getOBRINOResult) {
            this.getOBRINOResult = getOBRINOResult;
        }
    }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "getOBRINOGeoObjectResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "8.0.0")]
    public partial class getOBRINOGeoObjectResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://tempuri.org/", Order=0)]
        public string getOBRINOGeoObjectResult;

        public getOBRINOGeoObjectResponse() {
        }

        public getOBRINOGeoObjectResponse(string getOBRINOGeoObjectResult) {
            this.getOBRINOGeoObjectResult = getOBRINOGeoObjectResult;
        }
    }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "postOBRINOGeoObjectResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "8.0.0")]
    public partial class postOBRINOGeoObjectResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://tempuri.org/", Order=0)]
        public string postOBRINOGeoObjectResult;

        public postOBRINOGeoObjectResponse() {
        }

        public postOBRINOGeoObjectResponse(string postOBRINOGeoObjectResult) {
            this.postOBRINOGeoObjectResult = postOBRINOGeoObjectResult;
        }
    }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "getOBRINOConfigGeoObjectResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class getOBRINOConfigGeoObjectResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://tempuri.org/", Order=0)]
        public string getOBRINOConfigGeoObjectResult;

        public getOBRINOConfigGeoObjectResponse() {
        }

        public getOBRINOConfigGeoObjectResponse(string getOBRINOConfigGeoObjectResult) {
            this.getOBRINOConfigGeoObjectResult = getOBRINOConfigGeoObjectResult;
        }
    }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "getMRNGConfigResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "8.0.0")]
    public partial class getMRNGConfigResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://tempuri.org/", Order=0)]
        public string getMRNGConfigResult;

        public getMRNGConfigResponse() {
        }

        public getMRNGConfigResponse(string getMRNGConfigResult) {
            this.getMRNGConfigResult = getMRNGConfigResult;
        }
    }
}
