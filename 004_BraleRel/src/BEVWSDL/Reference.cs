// Written for the build: the svcutil output of the cadastral map service's types and client is not
// in the repo. Only the types and members the caller (017 C_BEVService) sets and reads; the XML
// namespace is this file's own. The client has the address the caller passes (its setting BEV_SERVICE).
namespace CalneRio.BEVWSDL {

    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:BEVWSDL")]
    public partial class QueryRequest {
        /// <summary>
        /// Each property is written as a child element named exactly after the property, in the
        /// urn:BEVWSDL namespace. So renaming a property changes the XML the service sees, and a
        /// null areaOfInterest sends no area element.
        /// </summary>
        public AreaOfInterest areaOfInterest { get; set; }
        /// <summary>
        /// Same Product type that QueryResponse.product and NavigationRequest.product use, so a
        /// product read from a query reply can be passed on unchanged.
        /// </summary>
        public Product product { get; set; }
        /// <summary>
        /// Plain string with no checking here; whatever is set goes out as the element text.
        /// </summary>
        public string metaType { get; set; }
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:BEVWSDL")]
    public partial class QueryResponse {
        public Product product { get; set; }
        /// <summary>
        /// Plain int, not nullable: if the reply has no hitCount element it reads as 0, the same as
        /// an explicit zero.
        /// </summary>
        public int hitCount { get; set; }
        /// <summary>
        /// Wrapper around the hit array. Either this object or its array can be null, so check both
        /// before indexing.
        /// </summary>
        public Hits hits { get; set; }
        /// <summary>
        /// XmlElementAttribute on an array drops the list wrapper. Each Errors entry is its own
        /// sibling element named errors, directly inside the response. Errors, NavigationResponse,
        /// Order and OrderStatusResponse all use this pattern.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute("errors")] public Errors[] errors { get; set; }
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:BEVWSDL")]
    public partial class AreaOfInterest {
        /// <summary>
        /// One extra level of nesting: the geometry list sits in areaObjects, not directly in the
        /// area.
        /// </summary>
        public AreaObjects areaObjects { get; set; }
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:BEVWSDL")]
    public partial class AreaObjects {
        /// <summary>
        /// Each GeoObject is written as a repeated geoObj element directly inside areaObjects, with
        /// no enclosing array element.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute("geoObj")] public GeoObject[] geoObj { get; set; }
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:BEVWSDL")]
    public partial class GeoObject {
        public string type { get; set; }
        /// <summary>
        /// Projection identifier kept per object as a string. Extent has its own projId, so the
        /// area and the map extent each name their coordinate system separately.
        /// </summary>
        public string projId { get; set; }
        /// <summary>
        /// int? here, unlike the plain ints elsewhere, so the distance can be left unset. Nothing
        /// ties distance and symdist together.
        /// </summary>
        public int? distance { get; set; }
        public int? symdist { get; set; }
        public Points points { get; set; }
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:BEVWSDL")]
    public partial class Points {
        /// <summary>
        /// Vertices go out as repeated point elements inside points, in array order.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute("point")] public Point[] point { get; set; }
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:BEVWSDL")]
    public partial class Point {
        /// <summary>
        /// Both coordinates are nullable doubles, so a Point with only one axis set can be built.
        /// Nothing here requires both.
        /// </summary>
        public double? x { get; set; }
        public double? y { get; set; }
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:BEVWSDL")]
    public partial class Product {
        public string prodId { get; set; }
        public string prodName { get; set; }
        /// <summary>
        /// Plain int, so a value is always written, 0 when never set, and an absent element reads
        /// back as 0.
        /// </summary>
        public int prodType { get; set; }
        /// <summary>
        /// The element is named parameters after the property, not Params after the type. Inside it
        /// the entries are repeated param elements.
        /// </summary>
        public Params parameters { get; set; }
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:BEVWSDL")]
    public partial class Params {
        [System.Xml.Serialization.XmlElementAttribute("param")] public Param[] param { get; set; }
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:BEVWSDL")]
    public partial class Param {
        public string paramId { get; set; }
        public string valueId { get; set; }
        /// <summary>
        /// bool? lets a parameter carry no display flag at all, as distinct from false.
        /// </summary>
        public bool? display { get; set; }
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:BEVWSDL")]
    public partial class Hits {
        [System.Xml.Serialization.XmlElementAttribute("hit")] public Hit[] hit { get; set; }
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:BEVWSDL")]
    public partial class Hit {
        /// <summary>
        /// Element name is lowercase hitid. OrderItem.hitId is camel-case, and XML names are
        /// case-sensitive, so each property's spelling is its wire name.
        /// </summary>
        public string hitid { get; set; }
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:BEVWSDL")]
    public partial class Errors {
        /// <summary>
        /// Code and description are both strings, and neither is parsed here.
        /// </summary>
        public string errorCode { get; set; }
        public string errorDesc { get; set; }
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:BEVWSDL")]
    public partial class NavigationRequest {
        public AreaOfInterest areaOfInterest { get; set; }
        public Product product { get; set; }
        /// <summary>
        /// One repeated selectionIDs element per string; a null array writes none.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute("selectionIDs")] public string[] selectionIDs { get; set; }
        public int? scale { get; set; }
        /// <summary>
        /// zoomAoi and zoomSel are separate nullable flags. Nothing here stops both, or neither,
        /// from being set.
        /// </summary>
        public bool? zoomAoi { get; set; }
        public bool? zoomSel { get; set; }
        /// <summary>
        /// A null extent leaves the element out. Once an Extent is set, all its edges go out
        /// because they are plain doubles.
        /// </summary>
        public Extent extent { get; set; }
        public ImageSize imageSize { get; set; }
        public bool? makeLocatorImage { get; set; }
        /// <summary>
        /// Separate string from product.prodId; the two are not linked here.
        /// </summary>
        public string mapProductId { get; set; }
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:BEVWSDL")]
    public partial class NavigationResponse {
        /// <summary>
        /// The map comes back as one string. Its encoding is not handled in this type.
        /// </summary>
        public string image { get; set; }
        [System.Xml.Serialization.XmlElementAttribute("errors")] public Errors[] errors { get; set; }
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:BEVWSDL")]
    public partial class Extent {
        /// <summary>
        /// Edges are non-nullable doubles, so an unset edge is written as 0. Nothing checks that
        /// bottom is below top or left is left of right.
        /// </summary>
        public double bottom { get; set; }
        public double left { get; set; }
        public double right { get; set; }
        public double top { get; set; }
        public string projId { get; set; }
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:BEVWSDL")]
    public partial class ImageSize {
        public int? height { get; set; }
        public int? width { get; set; }
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:BEVWSDL")]
    public partial class OrderToken {
        /// <summary>
        /// The only token-bearing value in this contract; OrderProductRequest.ordertoken takes a
        /// string of the same kind.
        /// </summary>
        public string orderToken { get; set; }
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:BEVWSDL")]
    public partial class OrderProductRequest {
        /// <summary>
        /// Lowercase ordertoken here versus orderToken in OrderToken. Each spelling is the exact
        /// element name for its type.
        /// </summary>
        public string ordertoken { get; set; }
        public string customerReference { get; set; }
        /// <summary>
        /// Each OrderItem is written as a repeated item element inside the request.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute("item")] public OrderItem[] item { get; set; }
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:BEVWSDL")]
    public partial class OrderItem {
        public string hitId { get; set; }
        public string productname { get; set; }
        public string comments { get; set; }
        /// <summary>
        /// Nullable double, so a fractional quantity or none at all can be sent.
        /// </summary>
        public double? quantity { get; set; }
        /// <summary>
        /// Nests an OrderProduct holding only an id, plus a list of name/value pairs.
        /// </summary>
        public Recherche recherche { get; set; }
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:BEVWSDL")]
    public partial class Recherche {
        public OrderProduct product { get; set; }
        public RechercheValues rechercheValues { get; set; }
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:BEVWSDL")]
    public partial class OrderProduct {
        public string id { get; set; }
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:BEVWSDL")]
    public partial class RechercheValues {
        /// <summary>
        /// Each pair is written as a repeated rechercheValue element.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute("rechercheValue")] public RechercheValue[] rechercheValue { get; set; }
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:BEVWSDL")]
    public partial class RechercheValue {
        public string name { get; set; }
        public string value { get; set; }
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:BEVWSDL")]
    public partial class Order {
        /// <summary>
        /// String order number. getOrderStatusRequest takes a string field of the same name,
        /// orderno.
        /// </summary>
        public string orderno { get; set; }
        /// <summary>
        /// Plain double, so it reads as 0 when the reply omits it.
        /// </summary>
        public double totalnetprice { get; set; }
        [System.Xml.Serialization.XmlElementAttribute("orderitem")] public OrderResponseItem[] orderitem { get; set; }
        [System.Xml.Serialization.XmlElementAttribute("errors")] public Errors[] errors { get; set; }
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:BEVWSDL")]
    public partial class OrderResponseItem {
        public string productname { get; set; }
        /// <summary>
        /// Link to the ordered data as a string; nothing here fetches it.
        /// </summary>
        public string dataURL { get; set; }
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:BEVWSDL")]
    public partial class OrderStatusResponse {
        /// <summary>
        /// One repeated orderposition element per position, each wrapping an OrderStatus that holds
        /// only an id string.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute("orderposition")] public OrderPosition[] orderposition { get; set; }
        [System.Xml.Serialization.XmlElementAttribute("errors")] public Errors[] errors { get; set; }
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:BEVWSDL")]
    public partial class OrderPosition {
        public OrderStatus orderStatus { get; set; }
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:BEVWSDL")]
    public partial class OrderStatus {
        public string id { get; set; }
    }

    /// <summary>
    /// ConfigurationName only matters when a client is built from configuration. SwsServiceClient
    /// below takes its binding and address directly.
    /// </summary>
    [System.ServiceModel.ServiceContractAttribute(Namespace = "urn:BEVWSDL", ConfigurationName = "BEVWSDL.SwsService")]
    public interface SwsService {

        /// <summary>
        /// XmlSerializerFormat makes the XmlType and XmlElement attributes above decide the body
        /// layout, and SupportFaults has faults read with XmlSerializer too. Action is empty, and
        /// each operation takes one message contract and returns another.
        /// </summary>
        [System.ServiceModel.OperationContractAttribute(Action = "", ReplyAction = "*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults = true)]
        queryResponse1 query(queryRequest1 request);

        [System.ServiceModel.OperationContractAttribute(Action = "", ReplyAction = "*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults = true)]
        getMapResponse getMap(getMapRequest request);

        [System.ServiceModel.OperationContractAttribute(Action = "", ReplyAction = "*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults = true)]
        getOrderTokenResponse getOrderToken(getOrderTokenRequest request);

        [System.ServiceModel.OperationContractAttribute(Action = "", ReplyAction = "*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults = true)]
        orderProductResponse1 orderProduct(orderProductRequest1 request);

        [System.ServiceModel.OperationContractAttribute(Action = "", ReplyAction = "*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults = true)]
        getOrderStatusResponse getOrderStatus(getOrderStatusRequest request);
    }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "query", WrapperNamespace = "urn:BEVWSDL", IsWrapped = true)]
    public partial class queryRequest1 {
        /// <summary>
        /// Wrapped message: this object goes out inside a query element, and the reply is read from
        /// inside a queryResponse element.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "urn:BEVWSDL", Order = 0)] public QueryRequest queryRequest;
        public queryRequest1() { }
        public queryRequest1(QueryRequest queryRequest) { this.queryRequest = queryRequest; }
    }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "queryResponse", WrapperNamespace = "urn:BEVWSDL", IsWrapped = true)]
    public partial class queryResponse1 {
        /// <summary>
        /// Element name is queryReturn, taken from the field; the result is null if the reply lacks
        /// it.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "urn:BEVWSDL", Order = 0)] public QueryResponse queryReturn;
    }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "getMap", WrapperNamespace = "urn:BEVWSDL", IsWrapped = true)]
    public partial class getMapRequest {
        /// <summary>
        /// getMap sends the NavigationRequest inside a getMap wrapper. The image comes back in
        /// getMapResponse.getMapReturn.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "urn:BEVWSDL", Order = 0)] public NavigationRequest navigationRequest;
        public getMapRequest() { }
        public getMapRequest(NavigationRequest navigationRequest) { this.navigationRequest = navigationRequest; }
    }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "getMapResponse", WrapperNamespace = "urn:BEVWSDL", IsWrapped = true)]
    public partial class getMapResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "urn:BEVWSDL", Order = 0)] public NavigationResponse getMapReturn;
    }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "getOrderToken", WrapperNamespace = "urn:BEVWSDL", IsWrapped = true)]
    public partial class getOrderTokenRequest {
        /// <summary>
        /// No body members, so the request is just an empty getOrderToken wrapper element.
        /// </summary>
        public getOrderTokenRequest() { }
    }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "getOrderTokenResponse", WrapperNamespace = "urn:BEVWSDL", IsWrapped = true)]
    public partial class getOrderTokenResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "urn:BEVWSDL", Order = 0)] public OrderToken getOrderTokenReturn;
    }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "orderProduct", WrapperNamespace = "urn:BEVWSDL", IsWrapped = true)]
    public partial class orderProductRequest1 {
        /// <summary>
        /// Wraps the order request in an orderProduct element. The resulting Order arrives in
        /// orderProductReturn.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "urn:BEVWSDL", Order = 0)] public OrderProductRequest orderProductRequest;
        public orderProductRequest1() { }
        public orderProductRequest1(OrderProductRequest orderProductRequest) { this.orderProductRequest = orderProductRequest; }
    }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "orderProductResponse", WrapperNamespace = "urn:BEVWSDL", IsWrapped = true)]
    public partial class orderProductResponse1 {
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "urn:BEVWSDL", Order = 0)] public Order orderProductReturn;
    }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "getOrderStatus", WrapperNamespace = "urn:BEVWSDL", IsWrapped = true)]
    public partial class getOrderStatusRequest {
        /// <summary>
        /// The order number is sent bare as the orderno element inside getOrderStatus, not inside a
        /// nested type.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "urn:BEVWSDL", Order = 0)] public string orderno;
        public getOrderStatusRequest() { }
        public getOrderStatusRequest(string orderno) { this.orderno = orderno; }
    }

    [System.ServiceModel.MessageContractAttribute(WrapperName = "getOrderStatusResponse", WrapperNamespace = "urn:BEVWSDL", IsWrapped = true)]
    public partial class getOrderStatusResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "urn:BEVWSDL", Order = 0)] public OrderStatusResponse getOrderStatusReturn;
    }

    /// <summary>
    /// Each method forwards to ClientBase.Channel, which is created on first use, and blocks until
    /// the reply arrives. After a communication failure the channel is faulted and further calls on
    /// it fail.
    /// </summary>
    public class SwsServiceClient : System.ServiceModel.ClientBase<SwsService> {

        /// <summary>
        /// Binding and endpoint come only from these arguments, and no configuration section is
        /// read.
        /// </summary>
        public SwsServiceClient(System.ServiceModel.Channels.Binding binding, System.ServiceModel.EndpointAddress remoteAddress) :
                base(binding, remoteAddress) {
        }

        /// <summary>
        /// Returns the wrapper, so callers unwrap queryReturn themselves.
        /// </summary>
        public queryResponse1 query(queryRequest1 request) { return base.Channel.query(request); }
        public getMapResponse getMap(getMapRequest request) { return base.Channel.getMap(request); }
        public getOrderTokenResponse getOrderToken(getOrderTokenRequest request) { return base.Channel.getOrderToken(request); }
        public orderProductResponse1 orderProduct(orderProductRequest1 request) { return base.Channel.orderProduct(request); }
        /// <summary>
        /// Same forwarding pattern as the other four operations: the wrapper is passed in and
        /// returned as-is.
        /// </summary>
        public getOrderStatusResponse getOrderStatus(getOrderStatusRequest request) { return base.Channel.getOrderStatus(request); }
    }
}
