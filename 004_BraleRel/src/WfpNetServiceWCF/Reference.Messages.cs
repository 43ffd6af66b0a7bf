// Written for the build: the svcutil output of these message contracts and of the client is not in
// the repo. Only the members the callers (017 C_NetLogistik) use: request bodies hold the parameters
// they pass, in their order; a response the <operation>Result they read. DataSets travel as
// ArrayOfXElement (the DataSet's schema and diffgram elements).
namespace CalneRio.WfpNetServiceWCF {

    [System.ServiceModel.MessageContractAttribute(WrapperName = "GetData", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class GetDataRequest {
        /// <summary>
        /// Serialized as the element value, the only child of the GetData wrapper; no Name is given
        /// in the attribute, so renaming the field renames that element on the wire.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 0)] public int value;
        /// <summary>
        /// The empty constructor lets the message be created first and filled field by field; the
        /// other one sets the single body member.
        /// </summary>
        public GetDataRequest() { }
        /// <summary>
        /// Throughout this file, a full constructor takes its parameters in the same sequence as
        /// the Order values of its body members, so positional calls line up with the element order
        /// inside the wrapper.
        /// </summary>
        public GetDataRequest(int value) { this.value = value; }
    }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "GetDataResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class GetDataResponse {
        /// <summary>
        /// No constructor is declared beyond the implicit empty one, so this string is set only
        /// when a reply is deserialized.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 0)] public string GetDataResult;
    }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "GetDataUsingDataContract", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class GetDataUsingDataContractRequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "GetDataUsingDataContractResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class GetDataUsingDataContractResponse { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "SelectSQL", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class SelectSQLRequest {
        /// <summary>
        /// Order fixes each element's position inside the SelectSQL wrapper: strSQL comes first,
        /// key second, and swapping the numbers changes the message.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 0)] public string strSQL;
        /// <summary>
        /// Neither field is checked here; whatever the caller passes, null included, goes to the
        /// serializer unchanged.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 1)] public string key;
        public SelectSQLRequest() { }
        /// <summary>
        /// Assigns both members as given, SQL text first and key second, matching Order 0 and 1.
        /// </summary>
        public SelectSQLRequest(string strSQL, string key) { this.strSQL = strSQL; this.key = key; }
    }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "SelectSQLResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class SelectSQLResponse {
        /// <summary>
        /// The result arrives as raw elements rather than a typed object; an empty SelectSQLResult
        /// element gives an instance whose Nodes list is empty, through the early return in
        /// ReadXml.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 0)] public ArrayOfXElement SelectSQLResult;
        public SelectSQLResponse() { }
        /// <summary>
        /// Stores the given instance as it is, without copying its node list.
        /// </summary>
        public SelectSQLResponse(ArrayOfXElement SelectSQLResult) { this.SelectSQLResult = SelectSQLResult; }
    }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "Disp_Trans", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class Disp_TransRequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "Disp_TransResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class Disp_TransResponse { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "GetNetLogistikDocuments", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class GetNetLogistikDocumentsRequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "GetNetLogistikDocumentsResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class GetNetLogistikDocumentsResponse { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "SetNetLogistikDocuments", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class SetNetLogistikDocumentsRequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "SetNetLogistikDocumentsResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class SetNetLogistikDocumentsResponse { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "CheckUser", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class CheckUserRequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "CheckUserResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class CheckUserResponse { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "test10", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class test10Request { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "test10Response", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class test10Response { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "test11", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class test11Request { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "test11Response", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class test11Response { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "GetDate", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class GetDateRequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "GetDateResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class GetDateResponse { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "GetAuftrag", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class GetAuftragRequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "GetAuftragResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class GetAuftragResponse { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "PutSW", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class PutSWRequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "PutSWResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class PutSWResponse { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "Tabellen", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class TabellenRequest {
        /// <summary>
        /// Seven body members, Order 0 to 6, form the Tabellen wrapper; the first three are the
        /// user name, password and guid strings, in that order.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 0)] public string userName;
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 1)] public string password;
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 2)] public string guid;
        /// <summary>
        /// keyField and keyValue travel as two separate strings; nothing in this type joins or
        /// checks them.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 3)] public string keyField;
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 4)] public string keyValue;
        /// <summary>
        /// filter is passed on as plain text; this type neither parses nor validates it.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 5)] public string filter;
        /// <summary>
        /// tables is the only structured member: WriteXml puts its nodes as children of the tables
        /// element, so an instance with no nodes gives an empty tables element.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 6)] public ArrayOfXElement tables;
        public TabellenRequest() { }
        /// <summary>
        /// Parameters follow Order 0 to 6; because six of the seven are strings, swapping keyField
        /// and keyValue, or any other pair of strings, still compiles but sends the values under
        /// the wrong element names.
        /// </summary>
        public TabellenRequest(string userName, string password, string guid, string keyField, string keyValue, string filter, ArrayOfXElement tables) { this.userName = userName; this.password = password; this.guid = guid; this.keyField = keyField; this.keyValue = keyValue; this.filter = filter; this.tables = tables; }
    }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "TabellenResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class TabellenResponse {
        /// <summary>
        /// The reply's table data is read by ArrayOfXElement.ReadXml; turning the raw elements back
        /// into a DataSet happens outside this type.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 0)] public ArrayOfXElement TabellenResult;
        public TabellenResponse() { }
        /// <summary>
        /// Keeps the reference as given; the node list is shared, not copied.
        /// </summary>
        public TabellenResponse(ArrayOfXElement TabellenResult) { this.TabellenResult = TabellenResult; }
    }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "Transport", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class TransportRequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "TransportResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class TransportResponse { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "UploadGPSTracking", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class UploadGPSTrackingRequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "UploadGPSTrackingResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class UploadGPSTrackingResponse { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "ListenPool", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class ListenPoolRequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "ListenPoolResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class ListenPoolResponse { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "Poltererfassung", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class PoltererfassungRequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "PoltererfassungResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class PoltererfassungResponse { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "PoltererfassungXml", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class PoltererfassungXmlRequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "PoltererfassungXmlResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class PoltererfassungXmlResponse { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "CheckVersion", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class CheckVersionRequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "CheckVersionResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class CheckVersionResponse { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "CreateFertigmeldung", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class CreateFertigmeldungRequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "CreateFertigmeldungResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class CreateFertigmeldungResponse { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "RemovePolterFromFertigmeldung", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class RemovePolterFromFertigmeldungRequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "RemovePolterFromFertigmeldungResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class RemovePolterFromFertigmeldungResponse { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "DeletePolters", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class DeletePoltersRequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "DeletePoltersResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class DeletePoltersResponse { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "SWNet", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class SWNetRequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "SWNetResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class SWNetResponse { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "WfpNetTransport", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class WfpNetTransportRequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "WfpNetTransportResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class WfpNetTransportResponse { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "WASP_Poltererfassung", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class WASP_PoltererfassungRequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "WASP_PoltererfassungResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class WASP_PoltererfassungResponse { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "GetPolterFromNetlogistik", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class GetPolterFromNetlogistikRequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "GetPolterFromNetlogistikResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class GetPolterFromNetlogistikResponse { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "GetFertigmeldung", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class GetFertigmeldungRequest {
        /// <summary>
        /// GetFertigmeldung sends six members, and their order differs from Tabellen: here
        /// webFirmaID sits between userName and password.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 0)] public string userName;
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 1)] public string webFirmaID;
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 2)] public string password;
        /// <summary>
        /// version is the only member that is not a string and is written as an integer element; a
        /// request built with the empty constructor sends 0.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 3)] public int version;
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 4)] public string guid;
        /// <summary>
        /// xmlFertigmeldung carries XML as a string, so its markup is escaped as text inside the
        /// element rather than embedded as child elements.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 5)] public string xmlFertigmeldung;
        public GetFertigmeldungRequest() { }
        /// <summary>
        /// Six positional parameters in wire order; since five are strings, swapping any two of
        /// them still compiles, so the sequence userName, webFirmaID, password, version, guid,
        /// xmlFertigmeldung must be kept at each call.
        /// </summary>
        public GetFertigmeldungRequest(string userName, string webFirmaID, string password, int version, string guid, string xmlFertigmeldung) { this.userName = userName; this.webFirmaID = webFirmaID; this.password = password; this.version = version; this.guid = guid; this.xmlFertigmeldung = xmlFertigmeldung; }
    }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "GetFertigmeldungResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class GetFertigmeldungResponse {
        /// <summary>
        /// Unlike SelectSQL and Tabellen, this reply is a single string rather than a list of
        /// elements.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 0)] public string GetFertigmeldungResult;
        public GetFertigmeldungResponse() { }
        public GetFertigmeldungResponse(string GetFertigmeldungResult) { this.GetFertigmeldungResult = GetFertigmeldungResult; }
    }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "GetStammAdr", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class GetStammAdrRequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "GetStammAdrResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class GetStammAdrResponse { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "GetStammdaten", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class GetStammdatenRequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "GetStammdatenResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class GetStammdatenResponse { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "GetWebFirma", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class GetWebFirmaRequest {
        /// <summary>
        /// GetWebFirma takes only the user name and the password, at Order 0 and 1, with no guid.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 0)] public string userName;
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 1)] public string password;
        public GetWebFirmaRequest() { }
        public GetWebFirmaRequest(string userName, string password) { this.userName = userName; this.password = password; }
    }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "GetWebFirmaResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class GetWebFirmaResponse {
        /// <summary>
        /// The reply is one string, read as the GetWebFirmaResult element.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://tempuri.org/", Order = 0)] public string GetWebFirmaResult;
        public GetWebFirmaResponse() { }
        public GetWebFirmaResponse(string GetWebFirmaResult) { this.GetWebFirmaResult = GetWebFirmaResult; }
    }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "UbergabePolter", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class UbergabePolterRequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "UbergabePolterResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class UbergabePolterResponse { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "GetWfpNetCommTransport", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class GetWfpNetCommTransportRequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "GetWfpNetCommTransportResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class GetWfpNetCommTransportResponse { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "CheckProjectVersion", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class CheckProjectVersionRequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "CheckProjectVersionResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class CheckProjectVersionResponse { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "ProjectUpgrade", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class ProjectUpgradeRequest { }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "ProjectUpgradeResponse", WrapperNamespace = "http://tempuri.org/", IsWrapped = true)]
    public partial class ProjectUpgradeResponse { }

    // A DataSet as the XmlSerializer carries it: its schema and data elements, in order.
    public partial class ArrayOfXElement : System.Xml.Serialization.IXmlSerializable {
        /// <summary>
        /// The list is created once per instance and never replaced; Nodes hands out this same
        /// list, so callers add elements before sending and read them after receiving.
        /// </summary>
        private readonly System.Collections.Generic.List<System.Xml.Linq.XElement> nodesList = new System.Collections.Generic.List<System.Xml.Linq.XElement>();
        public ArrayOfXElement() { }
        /// <summary>
        /// Returns the live list, not a copy: whatever is added through Nodes is exactly what
        /// WriteXml writes.
        /// </summary>
        public virtual System.Collections.Generic.List<System.Xml.Linq.XElement> Nodes { get { return this.nodesList; } }
        /// <summary>
        /// No schema is offered; returning null is the value IXmlSerializable implementations are
        /// expected to give.
        /// </summary>
        public virtual System.Xml.Schema.XmlSchema GetSchema() { return null; }
        /// <summary>
        /// Writes only the child elements, because the serializer writes the enclosing element, for
        /// example tables, around this call. The nodes go out in list order, so a schema element
        /// added before the data element stays ahead of it.
        /// </summary>
        public virtual void WriteXml(System.Xml.XmlWriter writer) {
            foreach (System.Xml.Linq.XElement node in this.nodesList) node.WriteTo(writer);
        }
        /// <summary>
        /// Entered with the reader on the enclosing element; it must leave the reader just past
        /// that element's end, or the next body member would be read from the wrong position.
        /// </summary>
        public virtual void ReadXml(System.Xml.XmlReader reader) {
            // A self-closing enclosing element has no end tag, so one Read moves past it and Nodes
            // stays empty; the method returns before ReadEndElement, which would find no end tag
            // to consume.
            if (reader.IsEmptyElement) { reader.Read(); return; }
            // Consumes the start tag so the loop begins at the first child node.
            reader.ReadStartElement();
            // Stops at the enclosing end tag or at the end of input; end tags of the children are
            // never seen here, because each child element is consumed whole.
            while (reader.NodeType != System.Xml.XmlNodeType.EndElement && !reader.EOF) {
                // XNode.ReadFrom reads the complete child subtree and advances past it, and the
                // cast to XElement holds because this runs only on element nodes. Whitespace, text
                // and comments between children fall to the else branch and are skipped. For
                // example, a schema element followed by a diffgram element gives a list of two, in
                // that order.
                if (reader.NodeType == System.Xml.XmlNodeType.Element) this.nodesList.Add((System.Xml.Linq.XElement)System.Xml.Linq.XNode.ReadFrom(reader));
                else reader.Read();
            }
            // Consumes the enclosing end tag. Elements are appended and never cleared, so reading
            // into an instance that already holds nodes keeps the old ones in front.
            reader.ReadEndElement();
        }
    }

    /// <summary>
    /// Typed client over IService whose only constructor takes the binding and the address from the
    /// caller, so this class reads neither from configuration.
    /// </summary>
    public class ServiceClient : System.ServiceModel.ClientBase<IService> {

        /// <summary>
        /// Binding and address go straight to ClientBase; quotas, security and endpoint are all up
        /// to the caller.
        /// </summary>
        public ServiceClient(System.ServiceModel.Channels.Binding binding, System.ServiceModel.EndpointAddress remoteAddress) :
                base(binding, remoteAddress) {
        }

        /// <summary>
        /// Each operation hands the request to the channel unchanged and returns the reply as it
        /// is; nothing is caught here, so communication errors and service faults reach the caller
        /// directly.
        /// </summary>
        public GetDataResponse GetData(GetDataRequest request) { return base.Channel.GetData(request); }
        /// <summary>
        /// SQL text and key pass through exactly as the caller built them into the request.
        /// </summary>
        public SelectSQLResponse SelectSQL(SelectSQLRequest request) { return base.Channel.SelectSQL(request); }
        public GetFertigmeldungResponse GetFertigmeldung(GetFertigmeldungRequest request) { return base.Channel.GetFertigmeldung(request); }
        /// <summary>
        /// The tables sent and the tables returned both travel as ArrayOfXElement, read and written
        /// by the class above.
        /// </summary>
        public TabellenResponse Tabellen(TabellenRequest request) { return base.Channel.Tabellen(request); }
        public GetWebFirmaResponse GetWebFirma(GetWebFirmaRequest request) { return base.Channel.GetWebFirma(request); }
    }
}
