// Written for the build: the svcutil output of these message contracts is not in the repo. Only
// the members the callers (017 C_BraleRel) use: request bodies hold the parameters they pass, in
// their order, and a response the <operation>Result string they read.
namespace BraleRel {

    [System.ServiceModel.MessageContractAttribute(WrapperName = "CheckService", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class CheckServiceRequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "CheckServiceResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class CheckServiceResponse { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "getBereitstellungPicture", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class getBereitstellungPictureRequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "getBereitstellung", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class getBereitstellungRequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "getConfig", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class getConfigRequest {
        /// <summary>
        /// Wrapped request: the four strings go out as child elements of a getConfig element in
        /// Order 0 to 3. Each child is qualified with the same namespace as the wrapper. Changing
        /// an Order value changes the element order the service receives.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 0)] public string userName;
        /// <summary>
        /// Order 1 places it directly after userName. It travels as ordinary element text like the
        /// other fields.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 1)] public string password;
        /// <summary>
        /// Order 2. This device field sits between the two leading strings and appVersion.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 2)] public string deviceID;
        /// <summary>
        /// Order 3, so appVersion is the last element in the getConfig body.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 3)] public string appVersion;
        /// <summary>
        /// Leaves all four fields null until they are assigned one by one.
        /// </summary>
        public getConfigRequest() { }
        /// <summary>
        /// Parameters follow the Order values, so a positional call matches the wire order one to
        /// one.
        /// </summary>
        public getConfigRequest(string userName, string password, string deviceID, string appVersion) { this.userName = userName; this.password = password; this.deviceID = deviceID; this.appVersion = appVersion; }
    }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "getInfo", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class getInfoRequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "getInfoResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class getInfoResponse { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "getLayers", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class getLayersRequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "getLieferscheinPicture", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class getLieferscheinPictureRequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "getLieferschein", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class getLieferscheinRequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "getLieferscheinResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class getLieferscheinResponse { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "getMRNGConfig", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class getMRNGConfigRequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "getMRNGHabDel", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class getMRNGHabDelRequest {
        /// <summary>
        /// Three-field body under a getMRNGHabDel wrapper: userName and password, then one data
        /// string, with no device or version field, unlike getConfig.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 0)] public string userName;
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 1)] public string password;
        /// <summary>
        /// Order 2 and last. Any structure inside data must already be flattened into this one
        /// string before sending.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 2)] public string data;
        /// <summary>
        /// All three fields stay null until assigned.
        /// </summary>
        public getMRNGHabDelRequest() { }
        /// <summary>
        /// Argument order equals element order: userName, password, data.
        /// </summary>
        public getMRNGHabDelRequest(string userName, string password, string data) { this.userName = userName; this.password = password; this.data = data; }
    }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "getMRNGHabDelResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class getMRNGHabDelResponse { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "getMRNGHab", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class getMRNGHabRequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "getMRNGHabResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class getMRNGHabResponse { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "getMRNGVorbelegung", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class getMRNGVorbelegungRequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "getMRNGVorbelegungResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class getMRNGVorbelegungResponse { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "getMSTEHNGKonfiguration", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class getMSTEHNGKonfigurationRequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "getMSTEHNGKonfigurationResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class getMSTEHNGKonfigurationResponse { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "getNews", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class getNewsRequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "getNewsResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class getNewsResponse { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "getOBRINOConfigGeoObject", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class getOBRINOConfigGeoObjectRequest {
        /// <summary>
        /// Same first three fields and Order values as getConfig, but the body stops at deviceID
        /// with no appVersion.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 0)] public string userName;
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 1)] public string password;
        /// <summary>
        /// Order 2 and last element in this body.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 2)] public string deviceID;
        /// <summary>
        /// Fields stay null until set.
        /// </summary>
        public getOBRINOConfigGeoObjectRequest() { }
        /// <summary>
        /// Positional arguments match Order 0 to 2.
        /// </summary>
        public getOBRINOConfigGeoObjectRequest(string userName, string password, string deviceID) { this.userName = userName; this.password = password; this.deviceID = deviceID; }
    }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "getOBRINOConfig", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class getOBRINOConfigRequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "getOBRINOGeoObject", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class getOBRINOGeoObjectRequest {
        /// <summary>
        /// Field for field the same layout as getOBRINOConfigGeoObjectRequest. Only the wrapper
        /// name getOBRINOGeoObject tells the service which operation is meant.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 0)] public string userName;
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 1)] public string password;
        /// <summary>
        /// Order 2, last element, as in the config variant.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 2)] public string deviceID;
        /// <summary>
        /// All fields null until assigned.
        /// </summary>
        public getOBRINOGeoObjectRequest() { }
        /// <summary>
        /// Same parameter order as the config variant, so the two are called the same way.
        /// </summary>
        public getOBRINOGeoObjectRequest(string userName, string password, string deviceID) { this.userName = userName; this.password = password; this.deviceID = deviceID; }
    }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "getOBRINOLayers", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class getOBRINOLayersRequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "getOBRINO", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class getOBRINORequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "getTransportAuftragPicture", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class getTransportAuftragPictureRequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "getTransportAuftragPictureResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class getTransportAuftragPictureResponse { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "getTransportAuftrag", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class getTransportAuftragRequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "getTransportAuftragResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class getTransportAuftragResponse { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "getVertrag", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class getVertragRequest {
        /// <summary>
        /// Same four fields in the same Order as getConfigRequest, under a getVertrag wrapper.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 0)] public string userName;
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 1)] public string password;
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 2)] public string deviceID;
        /// <summary>
        /// Order 3, the final element in the getVertrag body.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 3)] public string appVersion;
        /// <summary>
        /// Fields null until set.
        /// </summary>
        public getVertragRequest() { }
        /// <summary>
        /// Arguments map to Order 0 to 3 in the order given.
        /// </summary>
        public getVertragRequest(string userName, string password, string deviceID, string appVersion) { this.userName = userName; this.password = password; this.deviceID = deviceID; this.appVersion = appVersion; }
    }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "getVertragResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class getVertragResponse {
        /// <summary>
        /// The only response here with a body member. The result is read from a getVertragResult
        /// element inside getVertragResponse, matched by the field's name. If the reply lacks that
        /// element, the field stays null.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 0)] public string getVertragResult;
        /// <summary>
        /// Starts with a null result; the field is filled in only when a reply is read into it.
        /// </summary>
        public getVertragResponse() { }
        /// <summary>
        /// Builds a response holding a given result string, for example when constructing one
        /// directly.
        /// </summary>
        public getVertragResponse(string getVertragResult) { this.getVertragResult = getVertragResult; }
    }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "GpxUploadData", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class GpxUploadDataRequest {
        /// <summary>
        /// Five-field body under GpxUploadData, the longest here with postLieferschein,
        /// postTransportAuftrag and postVertrag.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 0)] public string userName;
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 1)] public string password;
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 2)] public string deviceID;
        /// <summary>
        /// appVersion sits at Order 3 here, before the payload. The post requests below put the
        /// payload at 3 and appVersion at 4.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 3)] public string appVersion;
        /// <summary>
        /// Payload last, at Order 4, sent as a single string.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 4)] public string data;
        /// <summary>
        /// All five fields null until assigned.
        /// </summary>
        public GpxUploadDataRequest() { }
        /// <summary>
        /// Parameter order follows Order 0 to 4, so appVersion is passed before data.
        /// </summary>
        public GpxUploadDataRequest(string userName, string password, string deviceID, string appVersion, string data) { this.userName = userName; this.password = password; this.deviceID = deviceID; this.appVersion = appVersion; this.data = data; }
    }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "GpxUploadDataResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class GpxUploadDataResponse { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "postAnlieferbestatigung", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class postAnlieferbestatigungRequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "postBereitstellung", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class postBereitstellungRequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "postLieferschein", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class postLieferscheinRequest {
        /// <summary>
        /// Five fields under postLieferschein. The payload comes before appVersion, the reverse of
        /// GpxUploadDataRequest, so the two must not be filled by the same positional argument
        /// list.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 0)] public string userName;
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 1)] public string password;
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 2)] public string deviceID;
        /// <summary>
        /// Order 3: contents precedes appVersion. The field and element name is plural contents.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 3)] public string contents;
        /// <summary>
        /// Order 4, appVersion is the last element.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 4)] public string appVersion;
        /// <summary>
        /// Fields null until set.
        /// </summary>
        public postLieferscheinRequest() { }
        /// <summary>
        /// contents is the fourth argument and appVersion the fifth, following the Order values.
        /// </summary>
        public postLieferscheinRequest(string userName, string password, string deviceID, string contents, string appVersion) { this.userName = userName; this.password = password; this.deviceID = deviceID; this.contents = contents; this.appVersion = appVersion; }
    }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "postLieferscheinResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class postLieferscheinResponse { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "postMRNGHab", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class postMRNGHabRequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "postMRNGHabResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class postMRNGHabResponse { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "postMRNGPolterPicture", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class postMRNGPolterPictureRequest {
        /// <summary>
        /// Same three-field shape as getMRNGHabDelRequest, under a postMRNGPolterPicture wrapper.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 0)] public string userName;
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 1)] public string password;
        /// <summary>
        /// Order 2. Whatever the picture payload is, it travels as one string element.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 2)] public string data;
        /// <summary>
        /// All three fields null until assigned.
        /// </summary>
        public postMRNGPolterPictureRequest() { }
        /// <summary>
        /// Arguments in element order: userName, password, data.
        /// </summary>
        public postMRNGPolterPictureRequest(string userName, string password, string data) { this.userName = userName; this.password = password; this.data = data; }
    }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "postMRNGPolterPictureResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class postMRNGPolterPictureResponse { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "postMSTEHNGListe", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class postMSTEHNGListeRequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "postMSTEHNGListeResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class postMSTEHNGListeResponse { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "postOBRINOGeoObject", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class postOBRINOGeoObjectRequest {
        /// <summary>
        /// Four fields under postOBRINOGeoObject: the usual three leading strings plus xmlData,
        /// with no appVersion.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 0)] public string userName;
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 1)] public string password;
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 2)] public string deviceID;
        /// <summary>
        /// Order 3. As a string member, any markup in xmlData is escaped as element text, not
        /// inserted as child nodes.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 3)] public string xmlData;
        /// <summary>
        /// Fields null until set.
        /// </summary>
        public postOBRINOGeoObjectRequest() { }
        /// <summary>
        /// xmlData is the last argument, matching its Order value.
        /// </summary>
        public postOBRINOGeoObjectRequest(string userName, string password, string deviceID, string xmlData) { this.userName = userName; this.password = password; this.deviceID = deviceID; this.xmlData = xmlData; }
    }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "postOBRINO", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class postOBRINORequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "postTransportAuftrag", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class postTransportAuftragRequest {
        /// <summary>
        /// Same five-slot layout as postLieferscheinRequest. The payload field here is singular
        /// content, and since element names follow field names, the two bodies differ on the wire.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 0)] public string userName;
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 1)] public string password;
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 2)] public string deviceID;
        /// <summary>
        /// Order 3: content comes before appVersion, as in postLieferschein.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 3)] public string content;
        /// <summary>
        /// Order 4, appVersion closes the body.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 4)] public string appVersion;
        /// <summary>
        /// All fields null until assigned.
        /// </summary>
        public postTransportAuftragRequest() { }
        /// <summary>
        /// Argument order follows the Order values, with content fourth and appVersion fifth.
        /// </summary>
        public postTransportAuftragRequest(string userName, string password, string deviceID, string content, string appVersion) { this.userName = userName; this.password = password; this.deviceID = deviceID; this.content = content; this.appVersion = appVersion; }
    }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "postTransportAuftragResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class postTransportAuftragResponse { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "postTransportDeliveryNote", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class postTransportDeliveryNoteRequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "postVertrag", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class postVertragRequest {
        /// <summary>
        /// Identical field names and Order values to postTransportAuftragRequest, under a
        /// postVertrag wrapper. Only the wrapper tells the two operations apart.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 0)] public string userName;
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 1)] public string password;
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 2)] public string deviceID;
        /// <summary>
        /// Order 3, singular content, ahead of appVersion.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 3)] public string content;
        /// <summary>
        /// Order 4, appVersion is the final element.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 4)] public string appVersion;
        /// <summary>
        /// Fields null until set.
        /// </summary>
        public postVertragRequest() { }
        /// <summary>
        /// Positional arguments match Order 0 to 4, the same call shape as
        /// postTransportAuftragRequest.
        /// </summary>
        public postVertragRequest(string userName, string password, string deviceID, string content, string appVersion) { this.userName = userName; this.password = password; this.deviceID = deviceID; this.content = content; this.appVersion = appVersion; }
    }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "postVertragResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class postVertragResponse { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "setFirebaseToken", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class setFirebaseTokenRequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "setFirebaseTokenResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class setFirebaseTokenResponse { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "setMarkNewsAsRead", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class setMarkNewsAsReadRequest { }

}
