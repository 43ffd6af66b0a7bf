// Stand-in for the program's web API that the setting OBNEZO_WEBAPI_URL names, as 017 C_EUDR and 021 C_EudrService
// call it: POST api/Service/Login {UserName, Password, AppName} gives {"token": ...}; POST api/EudrService/{action}
// with "Authorization: Bearer <token>" and the body {Config, Data} answers a ServiceResponse {Success, Message, Data,
// ErrorCode}. The EUDR system behind the API is not reached: the statements are kept here in memory.
//   eudrSubmitDds / eudrSubmitSd: keeps Data.statement, gives it a new UUID, a reference and a verification number;
//     answers {uuid} / {sdIdentifier}.
//   eudrGetDds {uuids} / eudrGetSd {items: [{uuid}]}: the overview of each kept statement.
//   eudrGetDdsByIdentifiers / eudrGetSdByIdentifiers {referenceNumber, verificationNumber}: the kept statement.
// A call without a token that a login gave gets 401; a call without Config.Username or Config.AuthKey is refused.
// The passwords of the logins are kept, in their order.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Net;
using System.Threading;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;

namespace ObneZoWebApi
{
    public sealed class WebApi : IDisposable
    {
        private readonly HttpListener _listener = new HttpListener();
        private readonly HashSet<string> _tokens = new HashSet<string>();
        private readonly List<Statement> _statements = new List<Statement>();
        private readonly List<string> _passwords = new List<string>();
        private int _number;

        /// <summary>A statement kept with what the EUDR system gives it.</summary>
        public sealed class Statement
        {
            public string Uuid, ReferenceNumber, VerificationNumber, Kind;
            public DateTime Date;
            /// <summary>The submitted request body: {Config, Data}.</summary>
            public JObject Request;
        }

        /// <summary>The address to put into OBNEZO_WEBAPI_URL, e.g. http://127.0.0.1:41234/.</summary>
        public string Url { get; }

        public WebApi() : this(0) { }

        /// <summary>Serves on 127.0.0.1 at the port given (0: a free one).</summary>
        public WebApi(int port)
        {
            Url = "http://127.0.0.1:" + LocalHost.Port(port) + "/";
            LocalHost.Serve(_listener, Url, Answer);
        }

        /// <summary>The start a user runs: <c>mono ObneZoWebApi.exe [PORT]</c>; prints the address for OBNEZO_WEBAPI_URL.</summary>
        public static void Main(string[] args)
        {
            var api = new WebApi(LocalHost.PortArgument(args));
            LocalHost.RunUntilStopped(api.Url);
        }

        /// <summary>The passwords of the logins so far, in their order.</summary>
        public List<string> Passwords
        {
            get { lock (_passwords) return _passwords.ToList(); }
        }

        /// <summary>The statements submitted so far, in their order.</summary>
        public List<Statement> Statements
        {
            get { lock (_statements) return _statements.ToList(); }
        }

        private void Answer(HttpListenerContext ctx)
        {
            string path = ctx.Request.Url.AbsolutePath.TrimEnd('/');
            if (ctx.Request.HttpMethod != "POST")
            {
                Reply(ctx, 405, Failure("Only POST", "METHOD"));
                return;
            }
            JObject body = JObject.Parse(LocalHost.Body(ctx.Request));
            if (path.EndsWith("/api/Service/Login", StringComparison.OrdinalIgnoreCase))
            {
                if (string.IsNullOrEmpty((string)body["UserName"]))
                {
                    Reply(ctx, 401, Failure("UserName is required", "LOGIN"));
                    return;
                }
                lock (_passwords) _passwords.Add((string)body["Password"]);
                string token = Guid.NewGuid().ToString("N");
                lock (_tokens) _tokens.Add(token);
                Reply(ctx, 200, new JObject { ["token"] = token });
                return;
            }
            int at = path.IndexOf("/api/EudrService/", StringComparison.OrdinalIgnoreCase);
            if (at < 0)
            {
                Reply(ctx, 404, Failure("Unknown path " + path, "PATH"));
                return;
            }
            string auth = (ctx.Request.Headers["Authorization"] ?? "").Trim();
            bool known;
            lock (_tokens) known = auth.StartsWith("Bearer ") && _tokens.Contains(auth.Substring(7).Trim());
            if (!known)
            {
                Reply(ctx, 401, Failure("No valid token", "AUTH"));
                return;
            }
            var config = body["Config"] as JObject;
            if (string.IsNullOrEmpty((string)config?["Username"]) || string.IsNullOrEmpty((string)config?["AuthKey"]))
            {
                Reply(ctx, 200, Failure("Username and AuthKey are required", "EUDR01"));
                return;
            }
            string action = path.Substring(at + "/api/EudrService/".Length);
            JToken data = body["Data"];
            JToken result;
            switch (action)
            {
                case "eudrSubmitDds":
                    result = new JObject { ["uuid"] = Keep(body, "DDS").Uuid };
                    break;
                case "eudrSubmitSd":
                    result = new JObject { ["sdIdentifier"] = Keep(body, "SD").Uuid };
                    break;
                case "eudrGetDds":
                    result = Overview(((data?["uuids"] as JArray) ?? new JArray()).Select(u => (string)u));
                    break;
                case "eudrGetSd":
                    result = Overview(((data?["items"] as JArray) ?? new JArray()).Select(i => (string)i["uuid"]));
                    break;
                case "eudrGetDdsByIdentifiers":
                case "eudrGetSdByIdentifiers":
                    Statement found = Statements.FirstOrDefault(s => s.ReferenceNumber == (string)data?["referenceNumber"] && s.VerificationNumber == (string)data?["verificationNumber"]);
                    if (found == null)
                    {
                        Reply(ctx, 200, Failure("No statement with these identifiers", "EUDR04"));
                        return;
                    }
                    result = new JObject { ["statement"] = found.Request["Data"]?["statement"]?.DeepClone() };
                    break;
                default:
                    Reply(ctx, 404, Failure("Unknown action " + action, "PATH"));
                    return;
            }
            Reply(ctx, 200, new JObject { ["Success"] = true, ["Message"] = "", ["Data"] = result, ["ErrorCode"] = "" });
        }

        private Statement Keep(JObject request, string kind)
        {
            lock (_statements)
            {
                int n = Interlocked.Increment(ref _number);
                var s = new Statement
                {
                    Uuid = Guid.NewGuid().ToString(),
                    ReferenceNumber = DateTime.Now.ToString("yy") + "DE" + n.ToString("D10"),
                    VerificationNumber = Guid.NewGuid().ToString("N").Substring(0, 8).ToUpperInvariant(),
                    Kind = kind,
                    Date = DateTime.Now,
                    Request = request
                };
                _statements.Add(s);
                return s;
            }
        }

        private JObject Overview(IEnumerable<string> uuids)
        {
            var kept = Statements;
            return new JObject
            {
                ["overview"] = new JArray(uuids.Select(u => kept.FirstOrDefault(s => s.Uuid == u)).Where(s => s != null).Select(s => new JObject
                {
                    ["uuid"] = s.Uuid,
                    ["internalReferenceNumber"] = s.Request["Data"]?["statement"]?["internalReferenceNumber"],
                    ["referenceNumber"] = s.ReferenceNumber,
                    ["verificationNumber"] = s.VerificationNumber,
                    ["status"] = "AVAILABLE",
                    ["date"] = s.Date,
                    ["dateSpecified"] = true
                }))
            };
        }

        private static JObject Failure(string message, string code)
        {
            return new JObject { ["Success"] = false, ["Message"] = message, ["Data"] = null, ["ErrorCode"] = code };
        }

        private static void Reply(HttpListenerContext ctx, int status, JObject json)
        {
            LocalHost.Write(ctx.Response, status, "application/json; charset=utf-8", json.ToString(Formatting.None));
        }

        public void Dispose()
        {
            try { _listener.Stop(); _listener.Close(); } catch (Exception) { }
        }
    }
}
