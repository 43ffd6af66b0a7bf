// Stand-in for the cadastral service that the setting BEV_SERVICE names, as 017 C_BEVService calls it: SOAP 1.1 over TLS
// (the service's certificate from a PKCS#12 file), each call with the user's client certificate, the body's element in
// the namespace urn:BEVWSDL (004_BraleRel BEVWSDL). The parcels it knows are in parcels.csv beside the program
// (KG;EZ;GST;EIGENTUEMER;BA;NU;UMRISS_UTM32N, the outline as WKT in ETRS89 / UTM 32N).
//   query: the parcels whose outline lies within the asked distance of the asked point (longitude x, latitude y); hit
//     ids KG-GST.
//   getMap: a PNG of the asked size with the selected parcels' outlines.
//   getOrderToken / orderProduct: an order of the hits: its number, its net price (the product's tariff times the
//     quantity: Katastralmappe 12.50, Verzeichnis 30.00) and each item's download address (plain HTTP, a port of its own).
//   getOrderStatus: the order's positions, done ("Abgeschlossen").
//   Download /files/ORDER/HIT/PRODUCT.zip: Verzeichnis the register's CSV files (*_Eigentuemer.CSV, *_Grundstuecke_V2.csv),
//     Katastralmappe the outline's shapefile (*_dkmGST_V2.shp, attributes KG and GNR).
// A call without a client certificate is answered with an error.
using System;
using System.Collections.Concurrent;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.Globalization;
using System.IO;
using System.IO.Compression;
using System.Linq;
using System.Net;
using System.Net.Security;
using System.Net.Sockets;
using System.Security.Authentication;
using System.Security.Cryptography.X509Certificates;
using System.Text;
using System.Threading;
using System.Xml.Linq;
using NetTopologySuite.Features;
using NetTopologySuite.Geometries;
using NetTopologySuite.IO;
using ProjNet.CoordinateSystems;
using ProjNet.CoordinateSystems.Transformations;

namespace BEVService
{
    public sealed class Service : IDisposable
    {
        private static readonly XNamespace Ns = "urn:BEVWSDL";
        private static readonly Dictionary<string, decimal> Tariff = new Dictionary<string, decimal> { { "Katastralmappe", 12.5m }, { "Verzeichnis", 30m } };
        private const string UtmPrj = "PROJCS[\"ETRS_1989_UTM_Zone_32N\",GEOGCS[\"GCS_ETRS_1989\"]]";

        private sealed class Parcel
        {
            public string KG, EZ, GST, Owner, BA, NU;
            public Geometry Outline;
            public string HitId { get { return KG + "-" + GST.Replace("/", "_"); } }
        }

        private readonly List<Parcel> _parcels;
        private readonly TcpListener _soap, _files;
        private readonly ConcurrentDictionary<string, bool> _tokens = new ConcurrentDictionary<string, bool>();
        private readonly ConcurrentDictionary<string, XElement[]> _orders = new ConcurrentDictionary<string, XElement[]>();
        private readonly ICoordinateTransformation _toUtm = new CoordinateTransformationFactory().CreateFromCoordinateSystems(
            GeographicCoordinateSystem.WGS84, ProjectedCoordinateSystem.WGS84_UTM(32, true));
        private int _orderNr;

        /// <summary>The service's certificate.</summary>
        public X509Certificate2 Certificate { get; }

        /// <summary>The subject of each call's client certificate ("" for a call without one).</summary>
        public readonly List<string> ClientCertificates = new List<string>();

        /// <summary>The address to put into BEV_SERVICE, e.g. https://127.0.0.1:41234/sws.</summary>
        public string Url { get; }

        /// <summary>Serves on 127.0.0.1 at the port given (0: a free one) over TLS with the certificate given.</summary>
        public Service(int port, X509Certificate2 certificate)
        {
            Certificate = certificate;
            var wkt = new WKTReader();
            string file = Path.Combine(Path.GetDirectoryName(typeof(Service).Assembly.Location), "parcels.csv");
            _parcels = File.ReadAllLines(file, Encoding.UTF8).Skip(1).Where(l => l.Trim() != "").Select(l => l.Split(';')).Select(f => new Parcel
            {
                KG = f[0], EZ = f[1], GST = f[2], Owner = f[3], BA = f[4], NU = f[5], Outline = wkt.Read(f[6])
            }).ToList();
            _soap = new TcpListener(IPAddress.Loopback, LocalHost.Port(port));
            _files = new TcpListener(IPAddress.Loopback, 0);
            Listen(_soap, true);
            Listen(_files, false);
            Url = "https://127.0.0.1:" + ((IPEndPoint)_soap.LocalEndpoint).Port + "/sws";
        }

        /// <summary>The start a user runs: <c>mono BEVService.exe PORT SERVER.pfx PASSWORD</c>; prints the address for BEV_SERVICE.</summary>
        public static void Main(string[] args)
        {
            if (args.Length < 3)
            {
                Console.Error.WriteLine("BEVService.exe PORT SERVER.pfx PASSWORD");
                Environment.Exit(2);
            }
            var service = new Service(int.Parse(args[0]), new X509Certificate2(args[1], args[2], X509KeyStorageFlags.Exportable));
            LocalHost.RunUntilStopped(service.Url);
        }

        // Each connection on its own thread, one request each (Connection: close), reads bounded by a timeout.
        private void Listen(TcpListener listener, bool tls)
        {
            listener.Start();
            new Thread(() =>
            {
                while (true)
                {
                    TcpClient client;
                    try { client = listener.AcceptTcpClient(); }
                    catch (Exception) { return; }
                    new Thread(() => Connection(client, tls)) { IsBackground = true }.Start();
                }
            }) { IsBackground = true, Name = "BEVService" }.Start();
        }

        private void Connection(TcpClient client, bool tls)
        {
            using (client)
                try
                {
                    Stream stream = client.GetStream();
                    stream.ReadTimeout = 30000;
                    stream.WriteTimeout = 30000;
                    if (!tls)
                    {
                        Serve(stream, null);
                        return;
                    }
                    using (var ssl = new SslStream(stream, false, (s, c, ch, e) => true))
                    {
                        ssl.AuthenticateAsServer(Certificate, true, SslProtocols.Tls12, false);
                        Serve(ssl, ssl.RemoteCertificate == null ? "" : ssl.RemoteCertificate.Subject);
                    }
                }
                catch (Exception) { } // a client that gave up or broke off: the connection is dropped
        }

        // One HTTP request on the stream: a SOAP call (client: its certificate's subject) or a file's download (client null).
        private void Serve(Stream stream, string client)
        {
            var head = new StringBuilder();
            while (!head.ToString().EndsWith("\r\n\r\n"))
            {
                int b = stream.ReadByte();
                if (b < 0) return;
                head.Append((char)b);
            }
            string[] lines = head.ToString().Split(new[] { "\r\n" }, StringSplitOptions.RemoveEmptyEntries);
            int length = lines.Where(l => l.StartsWith("Content-Length:", StringComparison.OrdinalIgnoreCase)).Select(l => int.Parse(l.Substring(15).Trim())).FirstOrDefault();
            if (lines.Any(l => l.StartsWith("Expect: 100-continue", StringComparison.OrdinalIgnoreCase))) Send(stream, "HTTP/1.1 100 Continue\r\n\r\n");
            var body = new byte[length];
            for (int read = 0; read < length;)
            {
                int n = stream.Read(body, read, length - read);
                if (n <= 0) return;
                read += n;
            }
            byte[] reply;
            string type = "text/xml; charset=utf-8", status = "200 OK";
            try
            {
                if (client == null)
                {
                    reply = Download(lines[0].Split(' ')[1]);
                    type = "application/zip";
                }
                else
                {
                    lock (ClientCertificates) ClientCertificates.Add(client);
                    XElement call = XDocument.Parse(Encoding.UTF8.GetString(body)).Descendants(XName.Get("Body", "http://schemas.xmlsoap.org/soap/envelope/")).Single().Elements().Single();
                    reply = Encoding.UTF8.GetBytes(Soap(call, client).ToString(SaveOptions.DisableFormatting));
                }
            }
            catch (Exception ex)
            {
                status = "500 Internal Server Error";
                type = "text/plain; charset=utf-8";
                reply = Encoding.UTF8.GetBytes(ex.Message);
            }
            Send(stream, "HTTP/1.1 " + status + "\r\nContent-Type: " + type + "\r\nContent-Length: " + reply.Length + "\r\nConnection: close\r\n\r\n");
            stream.Write(reply, 0, reply.Length);
            stream.Flush();
        }

        private static void Send(Stream stream, string text)
        {
            byte[] b = Encoding.ASCII.GetBytes(text);
            stream.Write(b, 0, b.Length);
        }

        private static XElement E(string name, params object[] content) { return new XElement(Ns + name, content); }

        private static XElement Error(string code, string text) { return E("errors", E("errorCode", code), E("errorDesc", text)); }

        // The answer to one SOAP call (the body's element), built from what the call asks.
        private XElement Soap(XElement call, string client)
        {
            Func<XElement, string, string> v = (x, n) => x.Descendants(Ns + n).Select(d => d.Value).FirstOrDefault() ?? "";
            XElement answer;
            string op = call.Name.LocalName;
            switch (op)
            {
                case "query":
                    var hits = client == "" ? new List<Parcel>() : Found(call);
                    answer = E("queryReturn", E("product", E("prodId", v(call, "prodId")), E("prodName", v(call, "prodName")), E("prodType", 0)),
                        E("hitCount", hits.Count), hits.Count == 0 ? null : E("hits", hits.Select(p => E("hit", E("hitid", p.HitId)))),
                        client == "" ? Error("AUTH", "Kein Client-Zertifikat") : null);
                    break;
                case "getMap":
                    var selected = call.Descendants(Ns + "selectionIDs").Select(s => s.Value).ToList();
                    answer = E("getMapReturn", E("image", Map(_parcels.Where(p => selected.Contains(p.HitId)).ToList(), int.Parse(v(call, "width")), int.Parse(v(call, "height")))));
                    break;
                case "getOrderToken":
                    string token = Guid.NewGuid().ToString("N");
                    _tokens[token] = true;
                    answer = E("getOrderTokenReturn", E("orderToken", token));
                    break;
                case "orderProduct":
                    var items = call.Descendants(Ns + "item").ToArray();
                    if (!_tokens.TryRemove(v(call, "ordertoken"), out _))
                    {
                        answer = E("orderProductReturn", E("totalnetprice", 0), Error("TOKEN", "Ungültiges Bestell-Token"));
                        break;
                    }
                    string orderNo = "B-" + Interlocked.Increment(ref _orderNr);
                    _orders[orderNo] = items;
                    int filesPort = ((IPEndPoint)_files.LocalEndpoint).Port;
                    answer = E("orderProductReturn", E("orderno", orderNo),
                        E("totalnetprice", items.Sum(i => Tariff[v(i, "productname")] * decimal.Parse(v(i, "quantity"), CultureInfo.InvariantCulture)).ToString(CultureInfo.InvariantCulture)),
                        items.Select(i => E("orderitem", E("productname", v(i, "productname")),
                            E("dataURL", "http://127.0.0.1:" + filesPort + "/files/" + orderNo + "/" + v(i, "hitId") + "/" + v(i, "productname") + ".zip"))));
                    break;
                case "getOrderStatus":
                    XElement[] ordered;
                    answer = _orders.TryGetValue(v(call, "orderno"), out ordered)
                        ? E("getOrderStatusReturn", ordered.Select(i => E("orderposition", E("orderStatus", E("id", "Abgeschlossen")))))
                        : E("getOrderStatusReturn", Error("ORDER", "Unbekannte Bestellung"));
                    break;
                default:
                    throw new InvalidOperationException("Unknown operation " + op);
            }
            XNamespace soap = "http://schemas.xmlsoap.org/soap/envelope/";
            return new XElement(soap + "Envelope", new XAttribute(XNamespace.Xmlns + "s", soap), new XElement(soap + "Body", E(op + "Response", answer)));
        }

        // The parcels within the asked distance of the asked point.
        private List<Parcel> Found(XElement call)
        {
            var found = new List<Parcel>();
            foreach (XElement geo in call.Descendants(Ns + "geoObj"))
            {
                double distance = double.Parse((string)geo.Element(Ns + "distance") ?? "0", CultureInfo.InvariantCulture);
                foreach (XElement point in geo.Descendants(Ns + "point"))
                {
                    double x = double.Parse((string)point.Element(Ns + "x"), CultureInfo.InvariantCulture), y = double.Parse((string)point.Element(Ns + "y"), CultureInfo.InvariantCulture);
                    _toUtm.MathTransform.Transform(ref x, ref y);
                    var at = new GeometryFactory().CreatePoint(new Coordinate(x, y));
                    found.AddRange(_parcels.Where(p => !found.Contains(p) && p.Outline.Distance(at) <= distance));
                }
            }
            return found;
        }

        // A PNG of the given size: the parcels' outlines on white, their bounds filling the image.
        private static string Map(List<Parcel> parcels, int width, int height)
        {
            using (var bmp = new Bitmap(width, height))
            using (var g = Graphics.FromImage(bmp))
            using (var ms = new MemoryStream())
            {
                g.Clear(Color.White);
                if (parcels.Count > 0)
                {
                    var box = new Envelope();
                    parcels.ForEach(p => box.ExpandToInclude(p.Outline.EnvelopeInternal));
                    box.ExpandBy(Math.Max(box.Width, box.Height) * 0.1);
                    double scale = Math.Min(width / box.Width, height / box.Height);
                    foreach (var p in parcels)
                        g.DrawPolygon(Pens.Red, p.Outline.Coordinates.Select(c => new PointF((float)((c.X - box.MinX) * scale), (float)(height - (c.Y - box.MinY) * scale))).ToArray());
                }
                bmp.Save(ms, ImageFormat.Png);
                return Convert.ToBase64String(ms.ToArray());
            }
        }

        // An ordered product's file, /files/ORDER/HIT/PRODUCT.zip.
        private byte[] Download(string path)
        {
            string[] part = path.Split('/');
            XElement[] ordered;
            if (part.Length != 5 || !_orders.TryGetValue(part[2], out ordered) || !ordered.Any(i => i.Descendants(Ns + "hitId").Any(h => h.Value == part[3])))
                throw new InvalidOperationException("Not ordered: " + path);
            Parcel parcel = _parcels.Single(p => p.HitId == part[3]);
            string dir = Path.Combine(Path.GetTempPath(), "bevservice_" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(dir);
            try
            {
                if (part[4] == "Verzeichnis.zip")
                {
                    string kgEz = parcel.KG + "-" + parcel.EZ;
                    File.WriteAllText(Path.Combine(dir, parcel.HitId + "_Eigentuemer.CSV"), "KG_NR;KG_EZ;EZ;LNR;Z;N;TITEL_VOR;NN;VN;TITEL_NACH;GEB;V;JUR;BEZ;RA;RC;ADR\r\n" +
                        parcel.KG + ";" + kgEz + ";" + parcel.EZ + ";1;1;1;;" + parcel.Owner + ";;;;;;;;;\r\n");
                    File.WriteAllText(Path.Combine(dir, parcel.HitId + "_Grundstuecke_V2.csv"), "KG_NR;GST_NR;G;BA;NU;TIND;IND;FLAECHE;EMZ;GFN;GFT;KG_EZ;EZ\r\n" +
                        parcel.KG + ";" + parcel.GST + ";;" + parcel.BA + ";" + parcel.NU + ";;;" + Math.Round(parcel.Outline.Area).ToString(CultureInfo.InvariantCulture) + ";;;;" + kgEz + ";" + parcel.EZ + "\r\n");
                }
                else
                {
                    var attributes = new AttributesTable { { "KG", parcel.KG }, { "GNR", parcel.GST } };
                    NetTopologySuite.IO.Esri.Shapefile.WriteAllFeatures(new[] { new Feature(parcel.Outline, attributes) }, Path.Combine(dir, parcel.HitId + "_dkmGST_V2.shp"), UtmPrj);
                }
                string zip = dir + ".zip";
                ZipFile.CreateFromDirectory(dir, zip);
                byte[] bytes = File.ReadAllBytes(zip);
                File.Delete(zip);
                return bytes;
            }
            finally
            {
                Directory.Delete(dir, true);
            }
        }

        public void Dispose()
        {
            try { _soap.Stop(); } catch (Exception) { }
            try { _files.Stop(); } catch (Exception) { }
        }
    }
}
