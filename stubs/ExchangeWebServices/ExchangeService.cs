// Stand-in for the EWS Managed API: ExchangeService and ExchangeVersion. Only the members that
// CalbeTra's C_MailClient uses; the service is reached only at the Url its caller sets from the mail settings.
using System;
using System.IO;
using System.Net;
using System.Net.Security;
using System.Text;
using System.Xml.Linq;

namespace Microsoft.Exchange.WebServices.Data
{
    public enum ExchangeVersion { Exchange2007_SP1, Exchange2010, Exchange2010_SP1, Exchange2010_SP2, Exchange2013, Exchange2013_SP1, Exchange2015, Exchange2016 }

    public class ExchangeService
    {
        internal static readonly XNamespace Soap = "http://schemas.xmlsoap.org/soap/envelope/";
        internal static readonly XNamespace T = "http://schemas.microsoft.com/exchange/services/2006/types";
        internal static readonly XNamespace M = "http://schemas.microsoft.com/exchange/services/2006/messages";

        public ExchangeService(ExchangeVersion requestedServerVersion) { RequestedServerVersion = requestedServerVersion; }

        public ExchangeVersion RequestedServerVersion { get; }
        public Uri Url { get; set; }
        public ICredentials Credentials { get; set; }
        public RemoteCertificateValidationCallback ServerCertificateValidationCallback { get; set; }

        /// <summary>Posts one SOAP request to Url and returns the response body; a SOAP fault or an
        /// error response class throws ServiceResponseException.</summary>
        internal XElement Call(XElement body)
        {
            if (Url == null) throw new InvalidOperationException("The Url property on the ExchangeService object must be set.");
            var envelope = new XDocument(new XElement(Soap + "Envelope",
                new XAttribute(XNamespace.Xmlns + "soap", Soap), new XAttribute(XNamespace.Xmlns + "t", T), new XAttribute(XNamespace.Xmlns + "m", M),
                new XElement(Soap + "Header", new XElement(T + "RequestServerVersion", new XAttribute("Version", RequestedServerVersion.ToString()))),
                new XElement(Soap + "Body", body)));
            var request = (HttpWebRequest)WebRequest.Create(Url);
            request.Method = "POST";
            request.ContentType = "text/xml; charset=utf-8";
            request.Credentials = Credentials;
            if (ServerCertificateValidationCallback != null) request.ServerCertificateValidationCallback = ServerCertificateValidationCallback;
            byte[] payload = Encoding.UTF8.GetBytes(envelope.ToString(SaveOptions.DisableFormatting));
            using (Stream s = request.GetRequestStream()) s.Write(payload, 0, payload.Length);
            XDocument answer;
            try
            {
                using (var response = request.GetResponse()) answer = XDocument.Load(response.GetResponseStream());
            }
            catch (WebException ex) when (ex.Response != null)
            {
                // An error body that is not XML rethrows the raw WebException; the EWS API wraps
                // such transport failures in ServiceRequestException.
                using (var stream = ex.Response.GetResponseStream())
                {
                    try { answer = XDocument.Load(stream); } catch { throw ex; }
                }
            }
            foreach (XElement e in answer.Descendants())
            {
                // The first Fault or Error response class ends the call with only its text; the
                // EWS exception also carries the response and its error code.
                if (e.Name.LocalName == "Fault") throw new ServiceResponseException((string)e.Element("faultstring") ?? e.Value);
                if ((string)e.Attribute("ResponseClass") == "Error")
                    throw new ServiceResponseException((string)e.Element(M + "MessageText") ?? (string)e.Element(M + "ResponseCode"));
            }
            return answer.Root;
        }
    }

    public class ServiceResponseException : Exception
    {
        public ServiceResponseException(string message) : base(message) { }
    }
}
