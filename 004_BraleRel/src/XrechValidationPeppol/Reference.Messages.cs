// Written for the build: the svcutil output of these types and of the client is not in the repo.
// Only the members the caller (017 C_XrechValidationServicePeppol) uses. The client has no address
// of its own: the caller passes the one from its setting.
namespace CalneRio.XrechValidationPeppol {

    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://peppol.helger.com/ws/documentvalidationservice/201701/")]
    [System.Xml.Serialization.XmlRootAttribute("validateRequestInput", Namespace = "http://peppol.helger.com/ws/documentvalidationservice/201701/")]
    public partial class RequestType {
        /// <summary>
        /// None of these properties carries an attribute, so each becomes a child element named
        /// exactly like the property, in declaration order; VESID, XML and displayLocale must keep
        /// this spelling.
        /// </summary>
        public string VESID { get; set; }
        public string XML { get; set; }
        public string displayLocale { get; set; }
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://peppol.helger.com/ws/documentvalidationservice/201701/")]
    [System.Xml.Serialization.XmlRootAttribute("validateResponseOutput", Namespace = "http://peppol.helger.com/ws/documentvalidationservice/201701/")]
    public partial class ResponseType {
        /// <summary>
        /// XmlElement on an array writes one Result element per entry, with no wrapping element
        /// around them.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute("Result")]
        public ValidationResultType[] Result { get; set; }
        /// <summary>
        /// Overall success is an attribute of validateResponseOutput, separate from the success
        /// attribute on each Result.
        /// </summary>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public bool success { get; set; }
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://peppol.helger.com/ws/documentvalidationservice/201701/")]
    public partial class ValidationResultType {
        /// <summary>
        /// Items repeat as sibling Item elements directly under their Result.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute("Item")]
        public ItemType[] Item { get; set; }
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public TriStateType success { get; set; }
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string artifactPath { get; set; }
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://peppol.helger.com/ws/documentvalidationservice/201701/")]
    public partial class ItemType {
        public ErrorLevelType errorLevel { get; set; }
        public string errorID { get; set; }
        public string errorFieldName { get; set; }
        public string errorLocation { get; set; }
        public string errorText { get; set; }
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped = false)]
    public partial class validateRequest {
        /// <summary>
        /// IsWrapped is false, so the body is the validateRequestInput element itself, with no
        /// operation wrapper around it.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Name = "validateRequestInput", Namespace = "http://peppol.helger.com/ws/documentvalidationservice/201701/", Order = 0)]
        public RequestType validateRequestInput;
        public validateRequest() { }
        public validateRequest(RequestType validateRequestInput) { this.validateRequestInput = validateRequestInput; }
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped = false)]
    public partial class validateResponse {
        /// <summary>
        /// The reply body is read as the validateResponseOutput element, the same name as the root
        /// given to ResponseType.
        /// </summary>
        [System.ServiceModel.MessageBodyMemberAttribute(Name = "validateResponseOutput", Namespace = "http://peppol.helger.com/ws/documentvalidationservice/201701/", Order = 0)]
        public ResponseType validateResponseOutput;
    }

    public class WSDVSPortClient : System.ServiceModel.ClientBase<WSDVSPort> {

        public enum EndpointConfiguration {
            WSDVSPort,
        }

        /// <summary>
        /// Security follows the address: one starting with https, in any letter case, gets
        /// Transport, anything else gets None. A null address throws at StartsWith before the base
        /// constructor runs.
        /// </summary>
        public WSDVSPortClient(EndpointConfiguration endpointConfiguration, string remoteAddress) :
                base(new System.ServiceModel.BasicHttpBinding() { MaxBufferSize = int.MaxValue, MaxReceivedMessageSize = int.MaxValue, ReaderQuotas = System.Xml.XmlDictionaryReaderQuotas.Max, AllowCookies = true,
                                                                   Security = { Mode = remoteAddress.StartsWith("https:", System.StringComparison.OrdinalIgnoreCase) ? System.ServiceModel.BasicHttpSecurityMode.Transport : System.ServiceModel.BasicHttpSecurityMode.None } },
                     new System.ServiceModel.EndpointAddress(remoteAddress)) {
            // The enum value only names the endpoint; the binding is chosen from the address
            // alone.
            this.Endpoint.Name = endpointConfiguration.ToString();
        }

        public ResponseType validate(RequestType validateRequestInput) {
            // Wraps the input for the unwrapped message and returns just the output element, so
            // callers never handle the message types.
            return base.Channel.validate(new validateRequest(validateRequestInput)).validateResponseOutput;
        }
    }
}
