// Stand-in for the logistics service that the setting NETLOGISTIK_SERVICE_STRING names: SOAP 1.1 over HTTP (the
// binding of 017 C_NetLogistik.GetNLService), operations in the namespace http://tempuri.org/ as the program calls them.
// It keeps what it is sent in an SQLite database in memory and numbers it:
//   GetData(value): answers the value (the program's connection check).
//   GetWebFirma(userName, password): the firms of that login, <R><WEBFIRMA><ID/><KURZ/></WEBFIRMA>...</R>, from
//     firms.csv beside the program (ID;KURZ;BENUTZER;PASSWORT).
//   GetFertigmeldung(userName, webFirmaID, password, version, guid, xmlFertigmeldung): keeps each FERTIGMELDUNG of the
//     document in the table FERTIGMELDUNG and its POLTER in POLTER (every plain element a column, GUID from GUID_FERTIG /
//     GUID_POLTER, a notice or pile sent again keeps its ID); a POLTER with PID and DELETE removes that pile. Answers ""
//     or a MESSAGELIST of the errors.
//   Tabellen(userName, password, guid, keyField, keyValue, filter, tables): keeps each table of the data set under its
//     name, keyField = keyValue added; a row with the same NUMMER, KURZ or GUID (else the same values) of that firm is
//     replaced. Answers a data set with the table ERRORS (CODE, LONG).
//   SelectSQL(strSQL, key): runs a SELECT over what is kept and answers its rows as a data set (schema and rows).
// A login that firms.csv does not hold for the firm is refused.
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using System.Xml.Linq;
using Mono.Data.Sqlite;

namespace NetLogistik
{
    public sealed class Service : IDisposable
    {
        private static readonly XNamespace Tns = "http://tempuri.org/";
        private static readonly XNamespace Soap = "http://schemas.xmlsoap.org/soap/envelope/";
        private readonly HttpListener _listener = new HttpListener();
        private readonly SqliteConnection _db = new SqliteConnection("Data Source=:memory:");
        private readonly List<string[]> _firms;

        /// <summary>The address to put into NETLOGISTIK_SERVICE_STRING, e.g. http://127.0.0.1:41234/WfpNetService/.</summary>
        public string Url { get; }

        public Service() : this(0) { }

        /// <summary>Serves on 127.0.0.1 at the port given (0: a free one), its firms from firms.csv beside the program.</summary>
        public Service(int port)
        {
            string file = Path.Combine(Path.GetDirectoryName(typeof(Service).Assembly.Location), "firms.csv");
            _firms = File.ReadAllLines(file, Encoding.UTF8).Skip(1).Where(l => l.Trim() != "").Select(l => l.Split(';')).ToList();
            _db.Open();
            Execute("CREATE TABLE FERTIGMELDUNG (ID INTEGER PRIMARY KEY, GUID, ID_WEBFIRMA, DATUM_EINGANG)");
            Execute("CREATE TABLE POLTER (ID INTEGER PRIMARY KEY, GUID, ID_FERTIGMELDUNG)");
            Url = "http://127.0.0.1:" + LocalHost.Port(port) + "/WfpNetService/";
            LocalHost.Serve(_listener, Url, Answer);
        }

        /// <summary>The start a user runs: <c>mono NetLogistik.exe [PORT]</c>; prints the address for NETLOGISTIK_SERVICE_STRING.</summary>
        public static void Main(string[] args)
        {
            var service = new Service(LocalHost.PortArgument(args));
            LocalHost.RunUntilStopped(service.Url);
        }

        /// <summary>Runs a SELECT over what the service keeps.</summary>
        public DataTable Select(string sql)
        {
            if (!sql.TrimStart().StartsWith("SELECT", StringComparison.OrdinalIgnoreCase))
                throw new InvalidOperationException("Only SELECT is answered");
            return Query(sql);
        }

        private DataTable Query(string sql)
        {
            lock (_db)
            {
                using (var cmd = new SqliteCommand(sql, _db))
                using (var reader = cmd.ExecuteReader())
                {
                    var table = new DataTable("Table");
                    table.Load(reader);
                    return table;
                }
            }
        }

        private void Answer(HttpListenerContext ctx)
        {
            XElement request;
            try
            {
                request = XDocument.Parse(LocalHost.Body(ctx.Request)).Root.Element(Soap + "Body").Elements().First();
            }
            catch (Exception ex)
            {
                Fault(ctx, "Not a SOAP request: " + ex.Message);
                return;
            }
            string op = request.Name.LocalName;
            Func<string, string> p = n => (string)request.Element(Tns + n) ?? "";
            object result;
            try
            {
                switch (op)
                {
                    case "GetData": result = p("value"); break;
                    case "GetWebFirma": result = WebFirma(p("userName"), p("password")); break;
                    case "GetFertigmeldung": result = Fertigmeldung(p("userName"), p("webFirmaID"), p("password"), p("xmlFertigmeldung")); break;
                    case "Tabellen": result = Tabellen(p("userName"), p("password"), p("keyField"), p("keyValue"), request.Element(Tns + "tables")); break;
                    case "SelectSQL": result = Nodes(Select(p("strSQL"))); break;
                    default: Fault(ctx, "Unknown operation " + op); return;
                }
            }
            catch (Exception ex)
            {
                Fault(ctx, ex.Message);
                return;
            }
            var envelope = new XElement(Soap + "Envelope", new XAttribute(XNamespace.Xmlns + "s", Soap),
                new XElement(Soap + "Body", new XElement(Tns + (op + "Response"), new XElement(Tns + (op + "Result"), result))));
            LocalHost.Write(ctx.Response, 200, "text/xml; charset=utf-8", envelope.ToString(SaveOptions.DisableFormatting));
        }

        private static void Fault(HttpListenerContext ctx, string message)
        {
            var envelope = new XElement(Soap + "Envelope", new XAttribute(XNamespace.Xmlns + "s", Soap),
                new XElement(Soap + "Body", new XElement(Soap + "Fault", new XElement("faultcode", "s:Server"), new XElement("faultstring", message))));
            LocalHost.Write(ctx.Response, 500, "text/xml; charset=utf-8", envelope.ToString(SaveOptions.DisableFormatting));
        }

        private IEnumerable<string[]> FirmsOf(string user, string password)
        {
            return _firms.Where(f => f.Length >= 4 && f[2] == user && f[3] == password);
        }

        private bool LoggedIn(string user, string password, string firm)
        {
            return FirmsOf(user, password).Any(f => f[0] == firm.TrimStart('0') || f[0] == firm);
        }

        private string WebFirma(string user, string password)
        {
            return new XElement("R", FirmsOf(user, password).Select(f => new XElement("WEBFIRMA", new XElement("ID", f[0]), new XElement("KURZ", f[1])))).ToString(SaveOptions.DisableFormatting);
        }

        private string Fertigmeldung(string user, string firm, string password, string xml)
        {
            var errors = new List<XElement>();
            Action<string, string> error = (fmid, text) => errors.Add(new XElement("MESSAGE", new XElement("TEXT", text), new XElement("ERROR", 1), new XElement("FMID", fmid)));
            if (!LoggedIn(user, password, firm))
                error("", "Anmeldung für Firma " + firm + " abgelehnt");
            else
                lock (_db)
                    foreach (XElement fm in XDocument.Parse(xml).Root.Elements("FERTIGMELDUNG"))
                    {
                        string guid = (string)fm.Element("GUID_FERTIG") ?? "";
                        if (guid == "") { error((string)fm.Element("FMID") ?? "", "Fertigmeldung ohne GUID_FERTIG"); continue; }
                        long idFm = Keep("FERTIGMELDUNG", Leaves(fm, ("GUID", guid), ("ID_WEBFIRMA", firm), ("DATUM_EINGANG", DateTime.Now.ToString("s"))), "GUID", guid);
                        foreach (XElement pile in fm.Elements("POLTER"))
                        {
                            if ((string)pile.Element("DELETE") == "1")
                                Execute("DELETE FROM POLTER WHERE ID = @p0 AND ID_FERTIGMELDUNG = @p1", (string)pile.Element("PID"), idFm);
                            else if (((string)pile.Element("GUID_POLTER") ?? "") == "")
                                error(guid, "Polter ohne GUID_POLTER");
                            else
                                Keep("POLTER", Leaves(pile, ("GUID", (string)pile.Element("GUID_POLTER")), ("ID_FERTIGMELDUNG", idFm.ToString())), "GUID", (string)pile.Element("GUID_POLTER"));
                        }
                    }
            return errors.Count == 0 ? "" : new XElement("MESSAGELIST", errors).ToString(SaveOptions.DisableFormatting);
        }

        private XElement[] Tabellen(string user, string password, string keyField, string keyValue, XElement tables)
        {
            var errors = new DataTable("ERRORS");
            errors.Columns.Add("CODE");
            errors.Columns.Add("LONG");
            if (!LoggedIn(user, password, keyValue))
                errors.Rows.Add("LOGIN", "Anmeldung für Firma " + keyValue + " abgelehnt");
            else
            {
                var sent = new DataSet();
                using (var reader = new XElement("Root", tables?.Elements()).CreateReader()) sent.ReadXml(reader);
                lock (_db)
                    foreach (DataTable table in sent.Tables)
                    {
                        string key = new[] { "NUMMER", "KURZ", "GUID" }.FirstOrDefault(table.Columns.Contains);
                        foreach (DataRow row in table.Rows)
                        {
                            var values = table.Columns.Cast<DataColumn>().Select(c => (c.ColumnName, row[c] is DBNull ? null : Convert.ToString(row[c], System.Globalization.CultureInfo.InvariantCulture))).ToList();
                            values.Add((keyField, keyValue));
                            Keep(table.TableName, values, key ?? "", key == null ? "" : Convert.ToString(row[key]), keyField, keyValue);
                        }
                    }
            }
            var answer = new DataSet();
            answer.Tables.Add(errors);
            return Nodes(answer);
        }

        private static List<(string, string)> Leaves(XElement parent, params (string, string)[] extra)
        {
            var values = parent.Elements().Where(e => !e.HasElements).Select(e => (e.Name.LocalName, e.Value)).ToList();
            values.AddRange(extra);
            return values;
        }

        // Inserts the row into the table (columns made as needed), or updates the row of the same key (firm given: of that
        // firm; no key column: the row with the same values); answers its ID.
        private long Keep(string table, List<(string Column, string Value)> values, string keyColumn, string keyValue, string firmColumn = null, string firm = null)
        {
            Execute("CREATE TABLE IF NOT EXISTS " + Quote(table) + " (ID INTEGER PRIMARY KEY)");
            var have = new HashSet<string>(Query("PRAGMA table_info(" + Quote(table) + ")").Rows.Cast<DataRow>().Select(r => r["name"].ToString()), StringComparer.OrdinalIgnoreCase);
            values = values.Where(v => !string.Equals(v.Column, "ID", StringComparison.OrdinalIgnoreCase)).GroupBy(v => v.Column, StringComparer.OrdinalIgnoreCase).Select(g => g.Last()).ToList();
            foreach (var v in values.Where(v => !have.Contains(v.Column)))
                Execute("ALTER TABLE " + Quote(table) + " ADD COLUMN " + Quote(v.Column));
            var match = keyColumn != "" ? new List<(string Column, string Value)> { (keyColumn, keyValue) } : values;
            if (firmColumn != null && keyColumn != "") match.Add((firmColumn, firm));
            string where = string.Join(" AND ", match.Select((m, i) => Quote(m.Column) + (m.Value == null ? " IS NULL" : " = @p" + i)));
            object[] whereArgs = match.Select(m => (object)m.Value).ToArray();
            object id = Scalar("SELECT ID FROM " + Quote(table) + " WHERE " + where, whereArgs);
            object[] args = values.Select(v => (object)v.Value).ToArray();
            if (id == null)
            {
                Execute("INSERT INTO " + Quote(table) + " (" + string.Join(", ", values.Select(v => Quote(v.Column))) + ") VALUES (" + string.Join(", ", values.Select((v, i) => "@p" + i)) + ")", args);
                return (long)Scalar("SELECT last_insert_rowid()");
            }
            Execute("UPDATE " + Quote(table) + " SET " + string.Join(", ", values.Select((v, i) => Quote(v.Column) + " = @p" + i)) + " WHERE ID = " + Convert.ToInt64(id), args);
            return Convert.ToInt64(id);
        }

        private static string Quote(string name)
        {
            return "\"" + name.Replace("\"", "\"\"") + "\"";
        }

        private SqliteCommand Command(string sql, object[] args)
        {
            var cmd = new SqliteCommand(sql, _db);
            for (int i = 0; i < args.Length; i++) cmd.Parameters.AddWithValue("@p" + i, args[i] ?? DBNull.Value);
            return cmd;
        }

        private void Execute(string sql, params object[] args)
        {
            lock (_db) using (var cmd = Command(sql, args)) cmd.ExecuteNonQuery();
        }

        private object Scalar(string sql, params object[] args)
        {
            lock (_db) using (var cmd = Command(sql, args)) return cmd.ExecuteScalar();
        }

        // A data set as the program's ArrayOfXElement carries it: the elements of its XML with the schema.
        private static XElement[] Nodes(DataTable table)
        {
            var set = new DataSet();
            set.Tables.Add(table);
            return Nodes(set);
        }

        private static XElement[] Nodes(DataSet set)
        {
            using (var ms = new MemoryStream())
            {
                set.WriteXml(ms, XmlWriteMode.WriteSchema);
                ms.Position = 0;
                return XDocument.Load(ms).Root.Elements().ToArray();
            }
        }

        public void Dispose()
        {
            try { _listener.Stop(); _listener.Close(); } catch (Exception) { }
            lock (_db) _db.Dispose();
        }
    }
}
